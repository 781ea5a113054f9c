Partial Class 物料資料庫
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        TabControl1 = New TabControl()
        物料群組_物料編碼_物料圖片_tp = New TabPage()
        Panel8 = New Panel()
        SplitContainer4 = New SplitContainer()
        物料編碼_dgv = New System.Windows.Forms.DataGridView()
        Label13 = New Label()
        SplitContainer1 = New SplitContainer()
        B1_tb = New System.Windows.Forms.TextBox()
        SplitContainer2 = New SplitContainer()
        B2_tb = New System.Windows.Forms.TextBox()
        SplitContainer3 = New SplitContainer()
        B3_tb = New System.Windows.Forms.TextBox()
        B4_tb = New System.Windows.Forms.TextBox()
        變更群組_P = New Panel()
        群組轉換_bt = New Button()
        說明1_ld = New Label()
        新群組_lb = New Label()
        舊群組1_cb = New ComboBox()
        新群組1_cb = New ComboBox()
        Label45 = New Label()
        舊群組_lb = New Label()
        SplitContainer5 = New SplitContainer()
        查詢_tb = New TextBox()
        Label67 = New Label()
        查詢_bt = New Button()
        Label66 = New Label()
        規格表頭設定_bt = New Button()
        料號修改_bt = New Button()
        料號修改存檔_bt = New Button()
        PartNo_ch = New CheckBox()
        AA6_tb = New TextBox()
        修改料號權限_ch = New CheckBox()
        AA5_tb = New TextBox()
        被使用_ch = New CheckBox()
        AA2_tb = New TextBox()
        Panel7 = New Panel()
        物料原則2_lb = New Label()
        料號原則2_tb = New TextBox()
        原始料號_tb = New System.Windows.Forms.TextBox()
        群組碼4_tb = New TextBox()
        群組碼3_lb = New Label()
        流水號_lb = New Label()
        物料明細1_dgv = New System.Windows.Forms.DataGridView()
        AA1_tb = New TextBox()
        兩碼_ch = New CheckBox()
        Label65 = New Label()
        Label63 = New Label()
        刪除料號_bt = New Button()
        中間距1_ch = New CheckBox()
        AA8_tb = New TextBox()
        AA3_tb = New TextBox()
        Label68 = New Label()
        修改物料規格_存量存檔_bt = New Button()
        四碼_ch = New CheckBox()
        Label69 = New Label()
        AA7_tb = New TextBox()
        AA4_tb = New TextBox()
        新增物料料號_bt = New Button()
        小間距1_ch = New CheckBox()
        大間距1_ch = New CheckBox()
        Label70 = New Label()
        Label64 = New Label()
        檔案區_P = New Panel()
        PC_lb = New Label()
        讀取料夾路徑_bt = New Button()
        讀取無圖片資料_bt = New Button()
        檔案名稱_tb = New TextBox()
        圖檔入系統_bt = New Button()
        刪除圖檔_bt = New Button()
        下載圖片_bt = New Button()
        圖片修改_bt = New Button()
        圖檔編號_tb = New TextBox()
        圖檔編號_lb = New Label()
        批量導入預設圖片_ch = New CheckBox()
        本機_wb = New WebBrowser()
        新增圖號群組_bt = New Button()
        市構件_bt = New Button()
        改料號原則_ts = New CheckBox()
        批量選擇_ts = New CheckBox()
        品名1_lb = New Label()
        群組碼_lb = New Label()
        物料原則_tb = New TextBox()
        修改品名後存檔_bt = New Button()
        物料原則新增_tb = New Button()
        物料原則刪除_tb = New Button()
        全部選擇_bt = New Button()
        主項目1_cb = New ComboBox()
        全部取消_bt = New Button()
        賦歸_bt = New Button()
        群組碼10_tb = New TextBox()
        關鍵字查詢_bt = New Button()
        品名1_tb = New TextBox()
        小間距_ch = New CheckBox()
        修改群組_bt = New Button()
        中間距_ch = New CheckBox()
        物料原則_lb = New Label()
        物料群組_語言_dgv = New System.Windows.Forms.DataGridView()
        編碼_tb = New TextBox()
        大間距_ch = New CheckBox()
        物料群組1_P = New Panel()
        物料群組_Panel = New Panel()
        修改群組_ts = New CheckBox()
        新增群組_ts = New CheckBox()
        群組分類_dgv = New System.Windows.Forms.DataGridView()
        群組圖_pb = New System.Windows.Forms.PictureBox()
        下載圖片1_bt = New Button()
        讀取料夾路徑1_bt = New Button()
        圖片修改1_bt = New Button()
        圖檔入系統1_bt = New Button()
        檔案名稱1_tb = New TextBox()
        主項目_cb = New ComboBox()
        主項_lb = New Label()
        說明1_lb = New Label()
        Label36 = New Label()
        A1_lb = New Label()
        類別1_tb = New TextBox()
        群組新增_bt = New Button()
        群組碼_tb = New TextBox()
        群組刪除_bt = New Button()
        群組修改_bt = New Button()
        本機1_wb = New WebBrowser()
        Label37 = New Label()
        Cancel_bt = New Button()
        規格表頭_P = New Panel()
        Panel4 = New Panel()
        Label5 = New Label()
        Label11 = New Label()
        關鍵字_tb = New TextBox()
        系統語言_cb = New ComboBox()
        Label12 = New Label()
        A8_tb = New TextBox()
        規格庫抬頭指定_tb = New TextBox()
        A1_tb = New TextBox()
        A2_tb = New TextBox()
        修改物料資訊_bt = New Button()
        A3_tb = New TextBox()
        規格庫編號3_lb = New Label()
        A4_tb = New TextBox()
        新增物料資訊_bt = New Button()
        A5_tb = New TextBox()
        規格庫抬頭指定1_cb = New ComboBox()
        A7_tb = New TextBox()
        刪除物料資訊_bt = New Button()
        A6_tb = New TextBox()
        規格庫編號1_cb = New ComboBox()
        Label33 = New Label()
        規格庫抬頭指定3_lb = New Label()
        Label32 = New Label()
        新的表頭_lb = New Label()
        Label31 = New Label()
        未指定表頭_dgv = New System.Windows.Forms.DataGridView()
        Label30 = New Label()
        Label71 = New Label()
        Label29 = New Label()
        規格庫編號_cb = New ComboBox()
        Label21 = New Label()
        舊的表頭_lb = New Label()
        Label28 = New Label()
        規格庫抬頭指定_cb = New ComboBox()
        Label22 = New Label()
        群組碼6_lb = New Label()
        規格庫表頭_lb = New Label()
        原則說明_tb = New TextBox()
        物料原則1_lb = New Label()
        規格表頭_dgv = New System.Windows.Forms.DataGridView()
        比對關鍵字_bt = New Button()
        物料原則2_tb = New TextBox()
        規格表頭修改_tb = New Button()
        品名3_lb = New Label()
        規格表頭刪除_tb = New Button()
        群組碼2_tb = New TextBox()
        規格表頭新增_tb = New Button()
        說明3_lb = New Label()
        Label20 = New Label()
        Cancel1_bt = New Button()
        物料群組2_P = New Panel()
        Panel9 = New Panel()
        主項目5_cb = New ComboBox()
        Label40 = New Label()
        Label41 = New Label()
        群組碼D_tb = New TextBox()
        主項目4_cb = New ComboBox()
        Label46 = New Label()
        Label47 = New Label()
        群組碼C_tb = New TextBox()
        主項目3_cb = New ComboBox()
        Label49 = New Label()
        Label50 = New Label()
        群組碼B_tb = New TextBox()
        主項目2_cb = New ComboBox()
        Label52 = New Label()
        Label53 = New Label()
        新增圖號群組A_bt = New Button()
        群組碼A_tb = New TextBox()
        Label59 = New Label()
        Cancel2_bt = New Button()
        Panel1 = New Panel()
        市購新增_bt = New Button()
        關鍵字_bt = New Button()
        自動取得流水號_bt = New Button()
        料號tb = New TextBox()
        物料品名_語轉_dgv = New System.Windows.Forms.DataGridView()
        檔案路徑_be = New TextBox()
        物料編碼_存_dgv = New System.Windows.Forms.DataGridView()
        物料群組_dgv = New System.Windows.Forms.DataGridView()
        語言_dgv = New System.Windows.Forms.DataGridView()
        Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        料號原則_tb = New TextBox()
        舊群組_cb = New ComboBox()
        新群組_cb = New ComboBox()
        群組碼1_tb = New TextBox()
        規格庫編號2_ch = New ComboBox()
        檔案路徑_tb = New TextBox()
        品名2_tb = New TextBox()
        翻譯_bt = New Button()
        規格庫抬頭指定2_cb = New ComboBox()
        品名3_tb = New TextBox()
        類別2_tb = New TextBox()
        類別3_tb = New TextBox()
        規格庫抬頭指定1_lb = New Label()
        物料品名_tb = New TextBox()
        品名_tb = New TextBox()
        規格庫編號2_lb = New Label()
        物料新群組_tp = New TabPage()
        物料圖2_pb = New PictureBox()
        Panel3 = New Panel()
        CA_1 = New TextBox()
        CA_2 = New TextBox()
        CA_3 = New TextBox()
        CA_4 = New TextBox()
        CA_5 = New TextBox()
        CB_1 = New TextBox()
        CB_2 = New TextBox()
        CB_3 = New TextBox()
        CB_4 = New TextBox()
        CB_5 = New TextBox()
        CC_1 = New TextBox()
        CC_2 = New TextBox()
        CC_3 = New TextBox()
        CC_4 = New TextBox()
        CC_5 = New TextBox()
        DC_5 = New ComboBox()
        DC_4 = New ComboBox()
        DC_3 = New ComboBox()
        DC_2 = New ComboBox()
        DC_1 = New ComboBox()
        DB_5 = New ComboBox()
        DB_4 = New ComboBox()
        DB_3 = New ComboBox()
        DB_2 = New ComboBox()
        DB_1 = New ComboBox()
        DA_5 = New ComboBox()
        DA_4 = New ComboBox()
        DA_3 = New ComboBox()
        DA_2 = New ComboBox()
        DA_1 = New ComboBox()
        編輯狀態_ch = New CheckBox()
        新群組_物料_dgv = New System.Windows.Forms.DataGridView()
        編輯模式_cb = New CheckBox()
        一般模式_cb = New CheckBox()
        Label2 = New Label()
        Label3 = New Label()
        Label4 = New Label()
        Label1 = New System.Windows.Forms.Label()
        新群組編號_tb = New TextBox()
        新群組_dgv = New System.Windows.Forms.DataGridView()
        刷新_bt = New Button()
        存檔_新群_bt = New Button()
        重讀_bt = New Button()
        新增_bt = New Button()
        修改_bt = New Button()
        刪除_bt = New Button()
        物料規格批量複製_tp = New TabPage()
        物料群組_語言2_dgv = New System.Windows.Forms.DataGridView()
        全部取消2_bt = New Button()
        全部選擇2_bt = New Button()
        批量刪除_bt = New Button()
        群組碼5_tb = New TextBox()
        群組碼5_lb = New Label()
        資料複製_bt = New Button()
        規格庫編號5_lb = New Label()
        規格庫抬頭指定5_lb = New Label()
        規格庫抬頭指定4_cb = New ComboBox()
        規格庫編號4_cb = New ComboBox()
        規格庫編號4_lb = New Label()
        規格庫抬頭指定4_lb = New Label()
        規格庫抬頭指定3_cb = New ComboBox()
        規格庫編號3_cb = New ComboBox()
        群組碼4_lb = New Label()
        物料資訊控制表2_lb = New Label()
        物料明細3_dgv = New System.Windows.Forms.DataGridView()
        物料資訊2_dgv = New System.Windows.Forms.DataGridView()
        群組碼1_lb = New Label()
        群組碼2_dgv = New System.Windows.Forms.DataGridView()
        物料資訊控制表1_lb = New Label()
        物料明細2_dgv = New System.Windows.Forms.DataGridView()
        物料資訊1_dgv = New System.Windows.Forms.DataGridView()
        Label81 = New Label()
        物料群組_語言3_dgv = New System.Windows.Forms.DataGridView()
        群組碼3_dgv = New System.Windows.Forms.DataGridView()
        全部選擇1_bt = New Button()
        全部取消1_bt = New Button()
        Panel2 = New Panel()
        物料原則3_lb = New Label()
        料號原則3_tb = New TextBox()
        流水號1_lb = New Label()
        原始料號1_tb = New System.Windows.Forms.TextBox()
        大間距2_ch = New System.Windows.Forms.CheckBox()
        中間距2_ch = New System.Windows.Forms.CheckBox()
        小間距2_ch = New System.Windows.Forms.CheckBox()
        大間距3_ch = New System.Windows.Forms.CheckBox()
        中間距3_ch = New System.Windows.Forms.CheckBox()
        小間距3_ch = New System.Windows.Forms.CheckBox()
        物料檔案快速拷貝_tp = New TabPage()
        物料群組_語言4_dgv = New System.Windows.Forms.DataGridView()
        大間距4_ch = New System.Windows.Forms.CheckBox()
        中間距4_ch = New System.Windows.Forms.CheckBox()
        小間距4_ch = New System.Windows.Forms.CheckBox()
        物料規格表1_lb = New Label()
        原始料號2_tb = New System.Windows.Forms.TextBox()
        資料複製1_bt = New Button()
        不變的資料_gb = New GroupBox()
        單位_tb = New TextBox()
        單位_lb = New Label()
        圖檔編號1_lb = New Label()
        圖檔編號1_tb = New TextBox()
        規格庫編號6_lb = New Label()
        規格庫抬頭指定6_lb = New Label()
        規格庫抬頭指定5_cb = New ComboBox()
        規格庫編號5_cb = New ComboBox()
        群組碼6_tb = New TextBox()
        群組碼8_lb = New Label()
        新的資料_gb = New GroupBox()
        物料品名2_tb = New TextBox()
        品名5_lb = New Label()
        物料原則5_lb = New Label()
        料號原則5_tb = New TextBox()
        舊的資料_gb = New GroupBox()
        物料品名1_tb = New TextBox()
        品名4_lb = New Label()
        物料原則4_lb = New Label()
        料號原則4_tb = New TextBox()
        物料明細4_dgv = New System.Windows.Forms.DataGridView()
        群組碼7_lb = New Label()
        群組碼4_dgv = New System.Windows.Forms.DataGridView()
        物料資訊控制表3_lb = New Label()
        物料資訊3_dgv = New System.Windows.Forms.DataGridView()
        報價用規格呈現控制_tp = New TabPage()
        設定_bt = New Button()
        SAVE_bt = New Button()
        S8_ch = New CheckBox()
        S7_ch = New CheckBox()
        S6_ch = New CheckBox()
        S5_ch = New CheckBox()
        S4_ch = New CheckBox()
        S3_ch = New CheckBox()
        S2_ch = New CheckBox()
        S1_ch = New CheckBox()
        物料明細5_dgv = New System.Windows.Forms.DataGridView()
        大間距5_ch = New System.Windows.Forms.CheckBox()
        中間距5_ch = New System.Windows.Forms.CheckBox()
        小間距5_ch = New System.Windows.Forms.CheckBox()
        群組碼9_lb = New Label()
        物料資訊控制表4_lb = New Label()
        物料資訊4_dgv = New System.Windows.Forms.DataGridView()
        物料群組_語言5_dgv = New System.Windows.Forms.DataGridView()
        群組碼5_dgv = New System.Windows.Forms.DataGridView()
        SYSTEM_tp = New TabPage()
        PN1 = New System.Windows.Forms.TextBox()
        PN2 = New System.Windows.Forms.TextBox()
        PN3 = New System.Windows.Forms.TextBox()
        PN4 = New System.Windows.Forms.TextBox()
        NUD5 = New NumericUpDown()
        Label10 = New Label()
        NUD4 = New NumericUpDown()
        Label9 = New Label()
        NUD3 = New NumericUpDown()
        Label8 = New Label()
        NUD2 = New NumericUpDown()
        Label7 = New Label()
        NUD1 = New NumericUpDown()
        Label6 = New Label()
        料號使用_dgv = New System.Windows.Forms.DataGridView()
        比對9_dgv = New System.Windows.Forms.DataGridView()
        比對8_dgv = New System.Windows.Forms.DataGridView()
        比對7_dgv = New System.Windows.Forms.DataGridView()
        比對6_dgv = New System.Windows.Forms.DataGridView()
        比對5_dgv = New System.Windows.Forms.DataGridView()
        比對4_dgv = New System.Windows.Forms.DataGridView()
        比對3_dgv = New System.Windows.Forms.DataGridView()
        比對2_dgv = New System.Windows.Forms.DataGridView()
        比對1_dgv = New System.Windows.Forms.DataGridView()
        Label44 = New Label()
        Label43 = New Label()
        Label19 = New Label()
        Label18 = New Label()
        Label17 = New Label()
        Reset_bt = New Button()
        SaveFileDialog1 = New SaveFileDialog()
        FolderBrowserDialog1 = New FolderBrowserDialog()
        等待翻譯_tim = New Timer(components)
        ToolTip1 = New ToolTip(components)
        計算分流 = New Timer(components)
        物料新群駔_P = New Panel()
        物料規格批量複製_P = New Panel()
        Label14 = New Label()
        Label15 = New Label()
        Label16 = New Label()
        Label23 = New Label()
        Label24 = New Label()
        物料檔案快速拷貝_P = New Panel()
        報價用規格呈現控制_P = New Panel()
        SYSTEM_P = New Panel()
        TabControl1.SuspendLayout()
        物料群組_物料編碼_物料圖片_tp.SuspendLayout()
        Panel8.SuspendLayout()
        CType(SplitContainer4, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer4.Panel1.SuspendLayout()
        SplitContainer4.Panel2.SuspendLayout()
        SplitContainer4.SuspendLayout()
        CType(物料編碼_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(SplitContainer1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer1.Panel1.SuspendLayout()
        SplitContainer1.Panel2.SuspendLayout()
        SplitContainer1.SuspendLayout()
        CType(SplitContainer2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer2.Panel1.SuspendLayout()
        SplitContainer2.Panel2.SuspendLayout()
        SplitContainer2.SuspendLayout()
        CType(SplitContainer3, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer3.Panel1.SuspendLayout()
        SplitContainer3.Panel2.SuspendLayout()
        SplitContainer3.SuspendLayout()
        變更群組_P.SuspendLayout()
        CType(SplitContainer5, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer5.Panel1.SuspendLayout()
        SplitContainer5.Panel2.SuspendLayout()
        SplitContainer5.SuspendLayout()
        Panel7.SuspendLayout()
        CType(物料明細1_dgv, ComponentModel.ISupportInitialize).BeginInit()
        檔案區_P.SuspendLayout()
        CType(物料群組_語言_dgv, ComponentModel.ISupportInitialize).BeginInit()
        物料群組1_P.SuspendLayout()
        物料群組_Panel.SuspendLayout()
        CType(群組分類_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(群組圖_pb, ComponentModel.ISupportInitialize).BeginInit()
        規格表頭_P.SuspendLayout()
        Panel4.SuspendLayout()
        CType(未指定表頭_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(規格表頭_dgv, ComponentModel.ISupportInitialize).BeginInit()
        物料群組2_P.SuspendLayout()
        Panel9.SuspendLayout()
        Panel1.SuspendLayout()
        CType(物料品名_語轉_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料編碼_存_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料群組_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(語言_dgv, ComponentModel.ISupportInitialize).BeginInit()
        物料新群組_tp.SuspendLayout()
        CType(物料圖2_pb, ComponentModel.ISupportInitialize).BeginInit()
        Panel3.SuspendLayout()
        CType(新群組_物料_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(新群組_dgv, ComponentModel.ISupportInitialize).BeginInit()
        物料規格批量複製_tp.SuspendLayout()
        CType(物料群組_語言2_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料明細3_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料資訊2_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(群組碼2_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料明細2_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料資訊1_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料群組_語言3_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(群組碼3_dgv, ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        物料檔案快速拷貝_tp.SuspendLayout()
        CType(物料群組_語言4_dgv, ComponentModel.ISupportInitialize).BeginInit()
        不變的資料_gb.SuspendLayout()
        新的資料_gb.SuspendLayout()
        舊的資料_gb.SuspendLayout()
        CType(物料明細4_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(群組碼4_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料資訊3_dgv, ComponentModel.ISupportInitialize).BeginInit()
        報價用規格呈現控制_tp.SuspendLayout()
        CType(物料明細5_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料資訊4_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(物料群組_語言5_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(群組碼5_dgv, ComponentModel.ISupportInitialize).BeginInit()
        SYSTEM_tp.SuspendLayout()
        CType(NUD5, ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD4, ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD3, ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD2, ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD1, ComponentModel.ISupportInitialize).BeginInit()
        CType(料號使用_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對9_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對8_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對7_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對6_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對5_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對4_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對3_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對2_dgv, ComponentModel.ISupportInitialize).BeginInit()
        CType(比對1_dgv, ComponentModel.ISupportInitialize).BeginInit()
        物料新群駔_P.SuspendLayout()
        物料規格批量複製_P.SuspendLayout()
        物料檔案快速拷貝_P.SuspendLayout()
        報價用規格呈現控制_P.SuspendLayout()
        SYSTEM_P.SuspendLayout()
        SuspendLayout()
        ' TabControl1
        TabControl1.Appearance = TabAppearance.Buttons
        TabControl1.Controls.Add(物料群組_物料編碼_物料圖片_tp)
        TabControl1.Controls.Add(物料新群組_tp)
        TabControl1.Controls.Add(物料規格批量複製_tp)
        TabControl1.Controls.Add(物料檔案快速拷貝_tp)
        TabControl1.Controls.Add(報價用規格呈現控制_tp)
        TabControl1.Controls.Add(SYSTEM_tp)
        TabControl1.Dock = DockStyle.Fill
        TabControl1.Location = New Point(0, 0)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(1914, 971)
        TabControl1.TabIndex = 0
        ' 物料群組_物料編碼_物料圖片_tp
        物料群組_物料編碼_物料圖片_tp.BorderStyle = BorderStyle.Fixed3D
        物料群組_物料編碼_物料圖片_tp.Controls.Add(Panel8)
        物料群組_物料編碼_物料圖片_tp.Controls.Add(物料群組1_P)
        物料群組_物料編碼_物料圖片_tp.Controls.Add(規格表頭_P)
        物料群組_物料編碼_物料圖片_tp.Controls.Add(物料群組2_P)
        物料群組_物料編碼_物料圖片_tp.Controls.Add(Panel1)
        物料群組_物料編碼_物料圖片_tp.Location = New Point(4, 28)
        物料群組_物料編碼_物料圖片_tp.Name = "物料群組_物料編碼_物料圖片_tp"
        物料群組_物料編碼_物料圖片_tp.Padding = New Padding(3)
        物料群組_物料編碼_物料圖片_tp.Size = New Size(1906, 939)
        物料群組_物料編碼_物料圖片_tp.TabIndex = 0
        物料群組_物料編碼_物料圖片_tp.Text = "物料群組_物料編碼_物料圖片"
        物料群組_物料編碼_物料圖片_tp.UseVisualStyleBackColor = True
        ' Panel8
        Panel8.Controls.Add(SplitContainer4)
        Panel8.Controls.Add(新增圖號群組_bt)
        Panel8.Controls.Add(市構件_bt)
        Panel8.Controls.Add(改料號原則_ts)
        Panel8.Controls.Add(批量選擇_ts)
        Panel8.Controls.Add(品名1_lb)
        Panel8.Controls.Add(群組碼_lb)
        Panel8.Controls.Add(物料原則_tb)
        Panel8.Controls.Add(修改品名後存檔_bt)
        Panel8.Controls.Add(物料原則新增_tb)
        Panel8.Controls.Add(物料原則刪除_tb)
        Panel8.Controls.Add(全部選擇_bt)
        Panel8.Controls.Add(主項目1_cb)
        Panel8.Controls.Add(全部取消_bt)
        Panel8.Controls.Add(賦歸_bt)
        Panel8.Controls.Add(群組碼10_tb)
        Panel8.Controls.Add(關鍵字查詢_bt)
        Panel8.Controls.Add(品名1_tb)
        Panel8.Controls.Add(小間距_ch)
        Panel8.Controls.Add(修改群組_bt)
        Panel8.Controls.Add(中間距_ch)
        Panel8.Controls.Add(物料原則_lb)
        Panel8.Controls.Add(物料群組_語言_dgv)
        Panel8.Controls.Add(編碼_tb)
        Panel8.Controls.Add(大間距_ch)
        Panel8.Dock = DockStyle.Fill
        Panel8.Location = New Point(3, 3)
        Panel8.Name = "Panel8"
        Panel8.Size = New Size(1896, 929)
        Panel8.TabIndex = 1463
        ' SplitContainer4
        SplitContainer4.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        SplitContainer4.BorderStyle = BorderStyle.FixedSingle
        SplitContainer4.Location = New Point(179, 50)
        SplitContainer4.Name = "SplitContainer4"
        ' SplitContainer4.Panel1
        SplitContainer4.Panel1.Controls.Add(物料編碼_dgv)
        SplitContainer4.Panel1.Controls.Add(Label13)
        SplitContainer4.Panel1.Controls.Add(SplitContainer1)
        SplitContainer4.Panel1.Controls.Add(變更群組_P)
        ' SplitContainer4.Panel2
        SplitContainer4.Panel2.Controls.Add(SplitContainer5)
        SplitContainer4.Size = New Size(1717, 879)
        SplitContainer4.SplitterDistance = 605
        SplitContainer4.TabIndex = 1882
        ' 物料編碼_dgv
        DataGridViewCellStyle1.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        物料編碼_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        物料編碼_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        物料編碼_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料編碼_dgv.BackgroundColor = Color.White
        物料編碼_dgv.BorderStyle = BorderStyle.Fixed3D
        物料編碼_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料編碼_dgv.Location = New Point(4, 27)
        物料編碼_dgv.Name = "物料編碼_dgv"
        物料編碼_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True
        物料編碼_dgv.RowsDefaultCellStyle = DataGridViewCellStyle2
        物料編碼_dgv.RowTemplate.Height = 24
        物料編碼_dgv.Size = New Size(596, 805)
        物料編碼_dgv.TabIndex = 1814
        ' Label13
        Label13.AutoSize = True
        Label13.Location = New Point(2, 6)
        Label13.Name = "Label13"
        Label13.Size = New Size(67, 16)
        Label13.TabIndex = 1877
        Label13.Text = "市構件分類"
        ' SplitContainer1
        SplitContainer1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        SplitContainer1.Location = New Point(72, 2)
        SplitContainer1.Name = "SplitContainer1"
        ' SplitContainer1.Panel1
        SplitContainer1.Panel1.Controls.Add(B1_tb)
        ' SplitContainer1.Panel2
        SplitContainer1.Panel2.Controls.Add(SplitContainer2)
        SplitContainer1.Size = New Size(530, 23)
        SplitContainer1.SplitterDistance = 129
        SplitContainer1.TabIndex = 1880
        ' B1_tb
        B1_tb.Dock = DockStyle.Fill
        B1_tb.Location = New Point(0, 0)
        B1_tb.Name = "B1_tb"
        B1_tb.Size = New Size(129, 23)
        B1_tb.TabIndex = 1873
        B1_tb.TextAlign = HorizontalAlignment.Center
        ' SplitContainer2
        SplitContainer2.Dock = DockStyle.Fill
        SplitContainer2.Location = New Point(0, 0)
        SplitContainer2.Name = "SplitContainer2"
        ' SplitContainer2.Panel1
        SplitContainer2.Panel1.Controls.Add(B2_tb)
        ' SplitContainer2.Panel2
        SplitContainer2.Panel2.Controls.Add(SplitContainer3)
        SplitContainer2.Size = New Size(397, 23)
        SplitContainer2.SplitterDistance = 117
        SplitContainer2.TabIndex = 0
        ' B2_tb
        B2_tb.Dock = DockStyle.Fill
        B2_tb.Location = New Point(0, 0)
        B2_tb.Name = "B2_tb"
        B2_tb.Size = New Size(117, 23)
        B2_tb.TabIndex = 1874
        B2_tb.TextAlign = HorizontalAlignment.Center
        ' SplitContainer3
        SplitContainer3.Dock = DockStyle.Fill
        SplitContainer3.Location = New Point(0, 0)
        SplitContainer3.Name = "SplitContainer3"
        ' SplitContainer3.Panel1
        SplitContainer3.Panel1.Controls.Add(B3_tb)
        ' SplitContainer3.Panel2
        SplitContainer3.Panel2.Controls.Add(B4_tb)
        SplitContainer3.Size = New Size(276, 23)
        SplitContainer3.SplitterDistance = 137
        SplitContainer3.TabIndex = 0
        ' B3_tb
        B3_tb.Dock = DockStyle.Fill
        B3_tb.Location = New Point(0, 0)
        B3_tb.Name = "B3_tb"
        B3_tb.Size = New Size(137, 23)
        B3_tb.TabIndex = 1875
        B3_tb.TextAlign = HorizontalAlignment.Center
        ' B4_tb
        B4_tb.Dock = DockStyle.Fill
        B4_tb.Location = New Point(0, 0)
        B4_tb.Name = "B4_tb"
        B4_tb.Size = New Size(135, 23)
        B4_tb.TabIndex = 1876
        B4_tb.TextAlign = HorizontalAlignment.Center
        ' 變更群組_P
        變更群組_P.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        變更群組_P.Controls.Add(群組轉換_bt)
        變更群組_P.Controls.Add(說明1_ld)
        變更群組_P.Controls.Add(新群組_lb)
        變更群組_P.Controls.Add(舊群組1_cb)
        變更群組_P.Controls.Add(新群組1_cb)
        變更群組_P.Controls.Add(Label45)
        變更群組_P.Controls.Add(舊群組_lb)
        變更群組_P.Location = New Point(1, 830)
        變更群組_P.Name = "變更群組_P"
        變更群組_P.Size = New Size(608, 49)
        變更群組_P.TabIndex = 1881
        ' 群組轉換_bt
        群組轉換_bt.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        群組轉換_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        群組轉換_bt.ForeColor = Color.DarkGreen
        群組轉換_bt.Location = New Point(481, 2)
        群組轉換_bt.Name = "群組轉換_bt"
        群組轉換_bt.Size = New Size(119, 46)
        群組轉換_bt.TabIndex = 1829
        群組轉換_bt.Text = "選定物料轉換物料群組編碼"
        群組轉換_bt.UseVisualStyleBackColor = True
        ' 說明1_ld
        說明1_ld.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        說明1_ld.AutoSize = True
        說明1_ld.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        說明1_ld.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        說明1_ld.Location = New Point(5, 5)
        說明1_ld.Name = "說明1_ld"
        說明1_ld.Size = New Size(480, 15)
        說明1_ld.TabIndex = 1825
        說明1_ld.Text = "要使用下方功能轉換物料的群組之前，要先選擇清單中的物料。有勾選的資料才能轉換群組成功。"
        ' 新群組_lb
        新群組_lb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        新群組_lb.AutoSize = True
        新群組_lb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        新群組_lb.Location = New Point(253, 27)
        新群組_lb.Name = "新群組_lb"
        新群組_lb.Size = New Size(103, 16)
        新群組_lb.TabIndex = 1828
        新群組_lb.Text = "新的物料群組編碼"
        ' 舊群組1_cb
        舊群組1_cb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        舊群組1_cb.DropDownStyle = ComboBoxStyle.Simple
        舊群組1_cb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        舊群組1_cb.FormattingEnabled = True
        舊群組1_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        舊群組1_cb.Location = New Point(108, 23)
        舊群組1_cb.Name = "舊群組1_cb"
        舊群組1_cb.Size = New Size(120, 24)
        舊群組1_cb.TabIndex = 1835
        ' 新群組1_cb
        新群組1_cb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        新群組1_cb.DropDownStyle = ComboBoxStyle.Simple
        新群組1_cb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        新群組1_cb.FormattingEnabled = True
        新群組1_cb.Items.AddRange(New Object() {"SQLB03", "SQLB04", "SQLB05", "SQLB06", "SQLB07", "SQLB08"})
        新群組1_cb.Location = New Point(356, 23)
        新群組1_cb.Name = "新群組1_cb"
        新群組1_cb.Size = New Size(120, 24)
        新群組1_cb.TabIndex = 1836
        ' Label45
        Label45.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label45.AutoSize = True
        Label45.ForeColor = Color.Red
        Label45.Location = New Point(231, 27)
        Label45.Name = "Label45"
        Label45.Size = New Size(26, 16)
        Label45.TabIndex = 1827
        Label45.Text = "-->"
        ' 舊群組_lb
        舊群組_lb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        舊群組_lb.AutoSize = True
        舊群組_lb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        舊群組_lb.Location = New Point(6, 27)
        舊群組_lb.Name = "舊群組_lb"
        舊群組_lb.Size = New Size(103, 16)
        舊群組_lb.TabIndex = 1826
        舊群組_lb.Text = "舊的物料群組編碼"
        ' SplitContainer5
        SplitContainer5.BorderStyle = BorderStyle.FixedSingle
        SplitContainer5.Dock = DockStyle.Fill
        SplitContainer5.Location = New Point(0, 0)
        SplitContainer5.Name = "SplitContainer5"
        ' SplitContainer5.Panel1
        SplitContainer5.Panel1.AutoScroll = True
        SplitContainer5.Panel1.Controls.Add(查詢_tb)
        SplitContainer5.Panel1.Controls.Add(Label67)
        SplitContainer5.Panel1.Controls.Add(查詢_bt)
        SplitContainer5.Panel1.Controls.Add(Label66)
        SplitContainer5.Panel1.Controls.Add(規格表頭設定_bt)
        SplitContainer5.Panel1.Controls.Add(料號修改_bt)
        SplitContainer5.Panel1.Controls.Add(料號修改存檔_bt)
        SplitContainer5.Panel1.Controls.Add(PartNo_ch)
        SplitContainer5.Panel1.Controls.Add(AA6_tb)
        SplitContainer5.Panel1.Controls.Add(修改料號權限_ch)
        SplitContainer5.Panel1.Controls.Add(AA5_tb)
        SplitContainer5.Panel1.Controls.Add(被使用_ch)
        SplitContainer5.Panel1.Controls.Add(AA2_tb)
        SplitContainer5.Panel1.Controls.Add(Panel7)
        SplitContainer5.Panel1.Controls.Add(物料明細1_dgv)
        SplitContainer5.Panel1.Controls.Add(AA1_tb)
        SplitContainer5.Panel1.Controls.Add(兩碼_ch)
        SplitContainer5.Panel1.Controls.Add(Label65)
        SplitContainer5.Panel1.Controls.Add(Label63)
        SplitContainer5.Panel1.Controls.Add(刪除料號_bt)
        SplitContainer5.Panel1.Controls.Add(中間距1_ch)
        SplitContainer5.Panel1.Controls.Add(AA8_tb)
        SplitContainer5.Panel1.Controls.Add(AA3_tb)
        SplitContainer5.Panel1.Controls.Add(Label68)
        SplitContainer5.Panel1.Controls.Add(修改物料規格_存量存檔_bt)
        SplitContainer5.Panel1.Controls.Add(四碼_ch)
        SplitContainer5.Panel1.Controls.Add(Label69)
        SplitContainer5.Panel1.Controls.Add(AA7_tb)
        SplitContainer5.Panel1.Controls.Add(AA4_tb)
        SplitContainer5.Panel1.Controls.Add(新增物料料號_bt)
        SplitContainer5.Panel1.Controls.Add(小間距1_ch)
        SplitContainer5.Panel1.Controls.Add(大間距1_ch)
        SplitContainer5.Panel1.Controls.Add(Label70)
        SplitContainer5.Panel1.Controls.Add(Label64)
        ' SplitContainer5.Panel2
        SplitContainer5.Panel2.Controls.Add(檔案區_P)
        SplitContainer5.Size = New Size(1108, 879)
        SplitContainer5.SplitterDistance = 822
        SplitContainer5.TabIndex = 0
        ' 查詢_tb
        查詢_tb.Location = New Point(547, 132)
        查詢_tb.Name = "查詢_tb"
        查詢_tb.Size = New Size(115, 23)
        查詢_tb.TabIndex = 1871
        ' Label67
        Label67.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label67.Location = New Point(1, 55)
        Label67.Name = "Label67"
        Label67.Size = New Size(50, 16)
        Label67.TabIndex = 1429
        Label67.Text = "A4"
        Label67.TextAlign = ContentAlignment.MiddleRight
        ' 查詢_bt
        查詢_bt.BackColor = Color.White
        查詢_bt.BackgroundImage = My.Resources.Resources.Search
        查詢_bt.BackgroundImageLayout = ImageLayout.Zoom
        查詢_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        查詢_bt.ForeColor = Color.Blue
        查詢_bt.Location = New Point(664, 104)
        查詢_bt.Name = "查詢_bt"
        查詢_bt.Size = New Size(54, 54)
        查詢_bt.TabIndex = 1870
        查詢_bt.UseVisualStyleBackColor = False
        ' Label66
        Label66.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Label66.Location = New Point(273, 55)
        Label66.Name = "Label66"
        Label66.Size = New Size(50, 16)
        Label66.TabIndex = 1431
        Label66.Text = "A5"
        Label66.TextAlign = ContentAlignment.MiddleRight
        ' 規格表頭設定_bt
        規格表頭設定_bt.BackgroundImage = My.Resources.Resources.Filter_List
        規格表頭設定_bt.BackgroundImageLayout = ImageLayout.Zoom
        規格表頭設定_bt.Font = New Font("微軟正黑體", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        規格表頭設定_bt.ForeColor = Color.Red
        規格表頭設定_bt.Location = New Point(719, 104)
        規格表頭設定_bt.Name = "規格表頭設定_bt"
        規格表頭設定_bt.Size = New Size(54, 54)
        規格表頭設定_bt.TabIndex = 1869
        規格表頭設定_bt.UseVisualStyleBackColor = True
        ' 料號修改_bt
        料號修改_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        料號修改_bt.ForeColor = Color.Purple
        料號修改_bt.Location = New Point(718, 186)
        料號修改_bt.Name = "料號修改_bt"
        料號修改_bt.Size = New Size(101, 26)
        料號修改_bt.TabIndex = 1443
        料號修改_bt.Text = "料號修改(順排)"
        料號修改_bt.UseVisualStyleBackColor = True
        ' 料號修改存檔_bt
        料號修改存檔_bt.Font = New Font("微軟正黑體", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(136))
        料號修改存檔_bt.ForeColor = Color.Violet
        料號修改存檔_bt.Location = New Point(617, 186)
        料號修改存檔_bt.Name = "料號修改存檔_bt"
        料號修改存檔_bt.Size = New Size(101, 26)
        料號修改存檔_bt.TabIndex = 1442
        料號修改存檔_bt.Text = "料號修改存檔"
        料號修改存檔_bt.UseVisualStyleBackColor = True
        ' PartNo_ch
        PartNo_ch.AutoSize = True
        PartNo_ch.Checked = True
        PartNo_ch.CheckState = CheckState.Checked
        PartNo_ch.Location = New Point(171, 190)
        PartNo_ch.Name = "PartNo_ch"
        PartNo_ch.Size = New Size(69, 20)
        PartNo_ch.TabIndex = 1459
        PartNo_ch.Text = "Part No"
        PartNo_ch.UseVisualStyleBackColor = True
        ' AA6_tb
        AA6_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA6_tb.Location = New Point(599, 53)
        AA6_tb.Multiline = True
        AA6_tb.Name = "AA6_tb"
        AA6_tb.Size = New Size(220, 51)
        AA6_tb.TabIndex = 1434
        ' 修改料號權限_ch
        修改料號權限_ch.AutoSize = True
        修改料號權限_ch.Location = New Point(329, 190)
        修改料號權限_ch.Name = "修改料號權限_ch"
        修改料號權限_ch.Size = New Size(128, 20)
        修改料號權限_ch.TabIndex = 1447
        修改料號權限_ch.Text = "修  改  料  號  權  限"
        修改料號權限_ch.UseVisualStyleBackColor = True
        ' AA5_tb
        AA5_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA5_tb.Location = New Point(325, 53)
        AA5_tb.Multiline = True
        AA5_tb.Name = "AA5_tb"
        AA5_tb.Size = New Size(220, 51)
        AA5_tb.TabIndex = 1432
        ' 被使用_ch
        被使用_ch.AutoSize = True
        被使用_ch.Location = New Point(258, 190)
        被使用_ch.Name = "被使用_ch"
        被使用_ch.Size = New Size(62, 20)
        被使用_ch.TabIndex = 1466
        被使用_ch.Text = "被使用"
        被使用_ch.UseVisualStyleBackColor = True
        ' AA2_tb
        AA2_tb.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        AA2_tb.Location = New Point(325, 2)
        AA2_tb.Multiline = True
        AA2_tb.Name = "AA2_tb"
        AA2_tb.Size = New Size(220, 51)
        AA2_tb.TabIndex = 1426
        ' Panel7
        Panel7.BorderStyle = BorderStyle.FixedSingle
        Panel7.Controls.Add(物料原則2_lb)
        Panel7.Controls.Add(料號原則2_tb)
        Panel7.Controls.Add(原始料號_tb)
        Panel7.Controls.Add(群組碼4_tb)
        Panel7.Controls.Add(群組碼3_lb)
        Panel7.Controls.Add(流水號_lb)
        Panel7.Location = New Point(165, 159)
        Panel7.Name = "Panel7"
        Panel7.Size = New Size(654, 27)
        Panel7.TabIndex = 1461
        ' 物料原則2_lb
        物料原則2_lb.AutoSize = True
        物料原則2_lb.Location = New Point(247, 5)
        物料原則2_lb.Name = "物料原則2_lb"
        物料原則2_lb.Size = New Size(94, 16)
        物料原則2_lb.TabIndex = 1070
        物料原則2_lb.Text = "料號 = 料號原則"
        ' 料號原則2_tb
        料號原則2_tb.Enabled = False
        料號原則2_tb.Location = New Point(344, 1)
        料號原則2_tb.Name = "料號原則2_tb"
        料號原則2_tb.Size = New Size(166, 23)
        料號原則2_tb.TabIndex = 1071
        ' 原始料號_tb
        原始料號_tb.Enabled = False
        原始料號_tb.Location = New Point(598, 1)
        原始料號_tb.Name = "原始料號_tb"
        原始料號_tb.Size = New Size(52, 23)
        原始料號_tb.TabIndex = 1095
        原始料號_tb.Text = "0"
        原始料號_tb.TextAlign = HorizontalAlignment.Center
        ' 群組碼4_tb
        群組碼4_tb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        群組碼4_tb.Enabled = False
        群組碼4_tb.Location = New Point(46, 1)
        群組碼4_tb.Name = "群組碼4_tb"
        群組碼4_tb.Size = New Size(201, 23)
        群組碼4_tb.TabIndex = 1069
        ' 群組碼3_lb
        群組碼3_lb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        群組碼3_lb.AutoSize = True
        群組碼3_lb.Location = New Point(0, 5)
        群組碼3_lb.Name = "群組碼3_lb"
        群組碼3_lb.Size = New Size(43, 16)
        群組碼3_lb.TabIndex = 1068
        群組碼3_lb.Text = "群組碼"
        ' 流水號_lb
        流水號_lb.AutoSize = True
        流水號_lb.Location = New Point(509, 5)
        流水號_lb.Name = "流水號_lb"
        流水號_lb.Size = New Size(87, 16)
        流水號_lb.TabIndex = 1094
        流水號_lb.Text = " + 版本/流水號"
        ' 物料明細1_dgv
        DataGridViewCellStyle3.BackColor = Color.FromArgb(CByte(255), CByte(192), CByte(192))
        物料明細1_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class

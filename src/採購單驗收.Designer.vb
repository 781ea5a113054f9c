<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 採購單驗收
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.小間距_ch = New System.Windows.Forms.CheckBox()
        Me.中間距_ch = New System.Windows.Forms.CheckBox()
        Me.大間距_ch = New System.Windows.Forms.CheckBox()
        Me.詳細資料2_ch = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.倉名_cb = New System.Windows.Forms.ComboBox()
        Me.倉級_tb = New System.Windows.Forms.TextBox()
        Me.倉名編號_tb = New System.Windows.Forms.TextBox()
        Me.切換_ts = New System.Windows.Forms.CheckBox()
        Me.切換1_ts = New System.Windows.Forms.CheckBox()
        Me.建築物料來料驗收單_tp = New System.Windows.Forms.TabPage()
        Me.物料驗收後指定入庫申請_tp = New System.Windows.Forms.TabPage()
        Me.SYS_DEBUG_tp = New System.Windows.Forms.TabPage()
        Me.已核准_dgv = New System.Windows.Forms.DataGridView()
        Me.採購單號_tb = New System.Windows.Forms.TextBox()
        Me.廠商_cb = New System.Windows.Forms.ComboBox()
        Me.選擇公司_cb = New System.Windows.Forms.ComboBox()
        Me.需求日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.使用地點_tb = New System.Windows.Forms.TextBox()
        Me.地址_tb = New System.Windows.Forms.TextBox()
        Me.電話_tb = New System.Windows.Forms.TextBox()
        Me.傳真_tb = New System.Windows.Forms.TextBox()
        Me.郵件_tb = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.合約號_tb = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.乙_tb = New System.Windows.Forms.TextBox()
        Me.甲_tb = New System.Windows.Forms.TextBox()
        Me.序_tb = New System.Windows.Forms.TextBox()
        Me.尾_tb = New System.Windows.Forms.TextBox()
        Me.驗證碼_tb = New System.Windows.Forms.TextBox()
        Me.圖片編碼_tb = New System.Windows.Forms.TextBox()
        Me.確定收貨_bt = New System.Windows.Forms.Button()
        Me.直送工地_bt = New System.Windows.Forms.Button()
        Me.供應商編碼_tb = New System.Windows.Forms.TextBox()
        Me.核對員_tb = New System.Windows.Forms.TextBox()
        Me.核對日期_tb = New System.Windows.Forms.TextBox()
        Me.詢價員_tb = New System.Windows.Forms.TextBox()
        Me.尋價日期_tb = New System.Windows.Forms.TextBox()
        Me.驗證碼1_tb = New System.Windows.Forms.TextBox()
        Me.簽名檔_pb = New System.Windows.Forms.PictureBox()
        Me.物料圖檔_pb = New System.Windows.Forms.PictureBox()
        Me.明細_dgv = New System.Windows.Forms.DataGridView()
        Me.採購單號_lb = New System.Windows.Forms.Label()
        Me.採購單號1_tb = New System.Windows.Forms.TextBox()
        Me.指定入庫單號_lb = New System.Windows.Forms.Label()
        Me.指定入庫單號_tb = New System.Windows.Forms.TextBox()
        Me.開立指定入庫單_bt = New System.Windows.Forms.Button()
        Me.選定內容加入指定入庫申請單_bt = New System.Windows.Forms.Button()
        Me.指定入庫申請單建立完成_bt = New System.Windows.Forms.Button()
        Me.全部選擇_bt = New System.Windows.Forms.Button()
        Me.全部取消_bt = New System.Windows.Forms.Button()
        Me.未入庫_dgv = New System.Windows.Forms.DataGridView()
        Me.物料圖檔1_pb = New System.Windows.Forms.PictureBox()
        Me.指定入庫單號1_lb = New System.Windows.Forms.Label()
        Me.指定入庫單號1_tb = New System.Windows.Forms.TextBox()
        Me.入庫申請_dgv = New System.Windows.Forms.DataGridView()
        Me.入庫明細_dgv = New System.Windows.Forms.DataGridView()
        Me.無料明細_dgv = New System.Windows.Forms.DataGridView()
        Me.群組編碼_lb = New System.Windows.Forms.Label()
        Me.群組編碼_cb = New System.Windows.Forms.ComboBox()
        Me.物料清單_dgv = New System.Windows.Forms.DataGridView()
        Me.料號_lb = New System.Windows.Forms.Label()
        Me.料號_tb = New System.Windows.Forms.TextBox()
        Me.物料規格_dgv = New System.Windows.Forms.DataGridView()
        Me.語言_dgv = New System.Windows.Forms.DataGridView()
        Me.語轉扭_bt = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AAAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BBBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DDDSegarkanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部選擇PilihSemuaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全部取消BatalkanSemuaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.確定收貨BertekadUntukMenerimaBarangToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AAAToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BBBToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DDDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EEEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FFFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GGGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.開立指定入庫單_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.選定內容加入指定入庫申請單_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.指定入庫申請單建立完成_tsm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.建築物料來料驗收單_tp.SuspendLayout()
        Me.物料驗收後指定入庫申請_tp.SuspendLayout()
        Me.SYS_DEBUG_tp.SuspendLayout()
        CType(Me.已核准_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.簽名檔_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料圖檔_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.未入庫_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料圖檔1_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.入庫申請_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.入庫明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.無料明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.物料規格_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.語言_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.建築物料來料驗收單_tp)
        Me.TabControl1.Controls.Add(Me.物料驗收後指定入庫申請_tp)
        Me.TabControl1.Controls.Add(Me.SYS_DEBUG_tp)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(1500, 864)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.小間距_ch)
        Me.Panel1.Controls.Add(Me.中間距_ch)
        Me.Panel1.Controls.Add(Me.大間距_ch)
        Me.Panel1.Controls.Add(Me.詳細資料2_ch)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.倉名_cb)
        Me.Panel1.Controls.Add(Me.倉級_tb)
        Me.Panel1.Controls.Add(Me.倉名編號_tb)
        Me.Panel1.Controls.Add(Me.切換_ts)
        Me.Panel1.Controls.Add(Me.切換1_ts)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1500, 36)
        '
        '小間距_ch
        '
        Me.小間距_ch.AutoSize = True
        Me.小間距_ch.Location = New System.Drawing.Point(5, 8)
        Me.小間距_ch.Name = "小間距_ch"
        Me.小間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.小間距_ch.Text = "小間距"
        '
        '中間距_ch
        '
        Me.中間距_ch.AutoSize = True
        Me.中間距_ch.Location = New System.Drawing.Point(80, 8)
        Me.中間距_ch.Name = "中間距_ch"
        Me.中間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.中間距_ch.Text = "中間距"
        '
        '大間距_ch
        '
        Me.大間距_ch.AutoSize = True
        Me.大間距_ch.Location = New System.Drawing.Point(155, 8)
        Me.大間距_ch.Name = "大間距_ch"
        Me.大間距_ch.Size = New System.Drawing.Size(70, 20)
        Me.大間距_ch.Text = "大間距"
        '
        '詳細資料2_ch
        '
        Me.詳細資料2_ch.AutoSize = True
        Me.詳細資料2_ch.Location = New System.Drawing.Point(230, 8)
        Me.詳細資料2_ch.Name = "詳細資料2_ch"
        Me.詳細資料2_ch.Size = New System.Drawing.Size(80, 20)
        Me.詳細資料2_ch.Text = "詳細資料"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(320, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 17)
        Me.Label1.Text = "倉庫"
        '
        '倉名_cb
        '
        Me.倉名_cb.Location = New System.Drawing.Point(360, 6)
        Me.倉名_cb.Name = "倉名_cb"
        Me.倉名_cb.Size = New System.Drawing.Size(200, 23)
        Me.ToolTip1.SetToolTip(Me.倉名_cb, "倉名")
        '
        '倉級_tb
        '
        Me.倉級_tb.Location = New System.Drawing.Point(565, 6)
        Me.倉級_tb.Name = "倉級_tb"
        Me.倉級_tb.Size = New System.Drawing.Size(60, 23)
        Me.ToolTip1.SetToolTip(Me.倉級_tb, "倉級")
        '
        '倉名編號_tb
        '
        Me.倉名編號_tb.Location = New System.Drawing.Point(630, 6)
        Me.倉名編號_tb.Name = "倉名編號_tb"
        Me.倉名編號_tb.Size = New System.Drawing.Size(100, 23)
        Me.ToolTip1.SetToolTip(Me.倉名編號_tb, "倉名編號")
        '
        '切換_ts
        '
        Me.切換_ts.AutoSize = True
        Me.切換_ts.Location = New System.Drawing.Point(745, 8)
        Me.切換_ts.Name = "切換_ts"
        Me.切換_ts.Size = New System.Drawing.Size(160, 20)
        Me.切換_ts.Text = "略過驗收完成訊息"
        '
        '切換1_ts
        '
        Me.切換1_ts.AutoSize = True
        Me.切換1_ts.Location = New System.Drawing.Point(915, 8)
        Me.切換1_ts.Name = "切換1_ts"
        Me.切換1_ts.Size = New System.Drawing.Size(120, 20)
        Me.切換1_ts.Text = "入庫直接審核"
        '
        '建築物料來料驗收單_tp
        '
        Me.建築物料來料驗收單_tp.Controls.Add(Me.已核准_dgv)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.採購單號_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.廠商_cb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.選擇公司_cb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.需求日期_dtp)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.使用地點_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.地址_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.電話_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.傳真_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.郵件_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.Label2)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.合約號_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.Label3)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.乙_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.甲_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.序_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.尾_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.驗證碼_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.圖片編碼_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.確定收貨_bt)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.直送工地_bt)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.供應商編碼_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.核對員_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.核對日期_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.詢價員_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.尋價日期_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.驗證碼1_tb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.簽名檔_pb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.物料圖檔_pb)
        Me.建築物料來料驗收單_tp.Controls.Add(Me.明細_dgv)
        Me.建築物料來料驗收單_tp.Location = New System.Drawing.Point(4, 26)
        Me.建築物料來料驗收單_tp.Name = "建築物料來料驗收單_tp"
        Me.建築物料來料驗收單_tp.Size = New System.Drawing.Size(1492, 834)
        Me.建築物料來料驗收單_tp.Text = "建築物料來料驗收單"
        '
        '物料驗收後指定入庫申請_tp
        '
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.採購單號_lb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.採購單號1_tb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.指定入庫單號_lb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.指定入庫單號_tb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.開立指定入庫單_bt)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.選定內容加入指定入庫申請單_bt)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.指定入庫申請單建立完成_bt)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.全部選擇_bt)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.全部取消_bt)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.未入庫_dgv)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.物料圖檔1_pb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.指定入庫單號1_lb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.指定入庫單號1_tb)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.入庫申請_dgv)
        Me.物料驗收後指定入庫申請_tp.Controls.Add(Me.入庫明細_dgv)
        Me.物料驗收後指定入庫申請_tp.Location = New System.Drawing.Point(4, 26)
        Me.物料驗收後指定入庫申請_tp.Name = "物料驗收後指定入庫申請_tp"
        Me.物料驗收後指定入庫申請_tp.Size = New System.Drawing.Size(1492, 834)
        Me.物料驗收後指定入庫申請_tp.Text = "物料驗收後指定入庫申請"
        '
        'SYS_DEBUG_tp
        '
        Me.SYS_DEBUG_tp.Controls.Add(Me.無料明細_dgv)
        Me.SYS_DEBUG_tp.Controls.Add(Me.群組編碼_lb)
        Me.SYS_DEBUG_tp.Controls.Add(Me.群組編碼_cb)
        Me.SYS_DEBUG_tp.Controls.Add(Me.物料清單_dgv)
        Me.SYS_DEBUG_tp.Controls.Add(Me.料號_lb)
        Me.SYS_DEBUG_tp.Controls.Add(Me.料號_tb)
        Me.SYS_DEBUG_tp.Controls.Add(Me.物料規格_dgv)
        Me.SYS_DEBUG_tp.Controls.Add(Me.語言_dgv)
        Me.SYS_DEBUG_tp.Controls.Add(Me.語轉扭_bt)
        Me.SYS_DEBUG_tp.Location = New System.Drawing.Point(4, 26)
        Me.SYS_DEBUG_tp.Name = "SYS_DEBUG_tp"
        Me.SYS_DEBUG_tp.Size = New System.Drawing.Size(1492, 834)
        Me.SYS_DEBUG_tp.Text = "SYS_DEBUG"
        '
        '已核准_dgv
        '
        Me.已核准_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.已核准_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.已核准_dgv.ReadOnly = True
        Me.已核准_dgv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.已核准_dgv.Location = New System.Drawing.Point(3, 3)
        Me.已核准_dgv.Name = "已核准_dgv"
        Me.已核准_dgv.Size = New System.Drawing.Size(300, 825)
        '
        '採購單號_tb
        '
        Me.採購單號_tb.Location = New System.Drawing.Point(310, 6)
        Me.採購單號_tb.Name = "採購單號_tb"
        Me.採購單號_tb.Size = New System.Drawing.Size(200, 23)
        Me.ToolTip1.SetToolTip(Me.採購單號_tb, "採購單號")
        '
        '廠商_cb
        '
        Me.廠商_cb.Location = New System.Drawing.Point(515, 6)
        Me.廠商_cb.Name = "廠商_cb"
        Me.廠商_cb.Size = New System.Drawing.Size(260, 23)
        Me.ToolTip1.SetToolTip(Me.廠商_cb, "供應商")
        '
        '選擇公司_cb
        '
        Me.選擇公司_cb.Items.AddRange(New Object() {"PT MIVENO INDUSTRIAL", "PT ZALRILOR"})
        Me.選擇公司_cb.Location = New System.Drawing.Point(780, 6)
        Me.選擇公司_cb.Name = "選擇公司_cb"
        Me.選擇公司_cb.Size = New System.Drawing.Size(180, 23)
        Me.ToolTip1.SetToolTip(Me.選擇公司_cb, "選擇公司")
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.需求日期_dtp.Location = New System.Drawing.Point(965, 6)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(130, 23)
        Me.ToolTip1.SetToolTip(Me.需求日期_dtp, "需求日期")
        '
        '使用地點_tb
        '
        Me.使用地點_tb.Location = New System.Drawing.Point(1100, 6)
        Me.使用地點_tb.Name = "使用地點_tb"
        Me.使用地點_tb.Size = New System.Drawing.Size(180, 23)
        Me.ToolTip1.SetToolTip(Me.使用地點_tb, "使用地點")
        '
        '地址_tb
        '
        Me.地址_tb.Location = New System.Drawing.Point(310, 34)
        Me.地址_tb.Name = "地址_tb"
        Me.地址_tb.Size = New System.Drawing.Size(400, 23)
        Me.ToolTip1.SetToolTip(Me.地址_tb, "地址")
        '
        '電話_tb
        '
        Me.電話_tb.Location = New System.Drawing.Point(715, 34)
        Me.電話_tb.Name = "電話_tb"
        Me.電話_tb.Size = New System.Drawing.Size(150, 23)
        Me.ToolTip1.SetToolTip(Me.電話_tb, "電話")
        '
        '傳真_tb
        '
        Me.傳真_tb.Location = New System.Drawing.Point(870, 34)
        Me.傳真_tb.Name = "傳真_tb"
        Me.傳真_tb.Size = New System.Drawing.Size(150, 23)
        Me.ToolTip1.SetToolTip(Me.傳真_tb, "傳真")
        '
        '郵件_tb
        '
        Me.郵件_tb.Location = New System.Drawing.Point(1025, 34)
        Me.郵件_tb.Name = "郵件_tb"
        Me.郵件_tb.Size = New System.Drawing.Size(255, 23)
        Me.ToolTip1.SetToolTip(Me.郵件_tb, "郵件")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(310, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 17)
        Me.Label2.Text = "合約號"
        '
        '合約號_tb
        '
        Me.合約號_tb.Location = New System.Drawing.Point(360, 62)
        Me.合約號_tb.Name = "合約號_tb"
        Me.合約號_tb.Size = New System.Drawing.Size(150, 23)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(515, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 17)
        Me.Label3.Text = "乙方/甲方/立約日/序號"
        '
        '乙_tb
        '
        Me.乙_tb.Location = New System.Drawing.Point(660, 62)
        Me.乙_tb.Name = "乙_tb"
        Me.乙_tb.Size = New System.Drawing.Size(120, 23)
        Me.ToolTip1.SetToolTip(Me.乙_tb, "乙方")
        '
        '甲_tb
        '
        Me.甲_tb.Location = New System.Drawing.Point(785, 62)
        Me.甲_tb.Name = "甲_tb"
        Me.甲_tb.Size = New System.Drawing.Size(120, 23)
        Me.ToolTip1.SetToolTip(Me.甲_tb, "甲方")
        '
        '序_tb
        '
        Me.序_tb.Location = New System.Drawing.Point(910, 62)
        Me.序_tb.Name = "序_tb"
        Me.序_tb.Size = New System.Drawing.Size(90, 23)
        Me.ToolTip1.SetToolTip(Me.序_tb, "立約日")
        '
        '尾_tb
        '
        Me.尾_tb.Location = New System.Drawing.Point(1005, 62)
        Me.尾_tb.Name = "尾_tb"
        Me.尾_tb.Size = New System.Drawing.Size(80, 23)
        Me.ToolTip1.SetToolTip(Me.尾_tb, "序號")
        '
        '驗證碼_tb
        '
        Me.驗證碼_tb.Location = New System.Drawing.Point(310, 90)
        Me.驗證碼_tb.Name = "驗證碼_tb"
        Me.驗證碼_tb.Size = New System.Drawing.Size(120, 23)
        Me.ToolTip1.SetToolTip(Me.驗證碼_tb, "驗證碼")
        '
        '圖片編碼_tb
        '
        Me.圖片編碼_tb.Location = New System.Drawing.Point(435, 90)
        Me.圖片編碼_tb.Name = "圖片編碼_tb"
        Me.圖片編碼_tb.Size = New System.Drawing.Size(120, 23)
        Me.ToolTip1.SetToolTip(Me.圖片編碼_tb, "簽名檔編號")
        '
        '確定收貨_bt
        '
        Me.確定收貨_bt.Location = New System.Drawing.Point(560, 88)
        Me.確定收貨_bt.Name = "確定收貨_bt"
        Me.確定收貨_bt.Size = New System.Drawing.Size(100, 27)
        Me.確定收貨_bt.Text = "確定收貨"
        '
        '直送工地_bt
        '
        Me.直送工地_bt.Location = New System.Drawing.Point(665, 88)
        Me.直送工地_bt.Name = "直送工地_bt"
        Me.直送工地_bt.Size = New System.Drawing.Size(100, 27)
        Me.直送工地_bt.Text = "直送工地"
        '
        '供應商編碼_tb
        '
        Me.供應商編碼_tb.Location = New System.Drawing.Point(770, 90)
        Me.供應商編碼_tb.Name = "供應商編碼_tb"
        Me.供應商編碼_tb.Size = New System.Drawing.Size(100, 23)
        '
        '核對員_tb
        '
        Me.核對員_tb.Location = New System.Drawing.Point(875, 90)
        Me.核對員_tb.Name = "核對員_tb"
        Me.核對員_tb.Size = New System.Drawing.Size(80, 23)
        '
        '核對日期_tb
        '
        Me.核對日期_tb.Location = New System.Drawing.Point(960, 90)
        Me.核對日期_tb.Name = "核對日期_tb"
        Me.核對日期_tb.Size = New System.Drawing.Size(80, 23)
        '
        '詢價員_tb
        '
        Me.詢價員_tb.Location = New System.Drawing.Point(1045, 90)
        Me.詢價員_tb.Name = "詢價員_tb"
        Me.詢價員_tb.Size = New System.Drawing.Size(80, 23)
        '
        '尋價日期_tb
        '
        Me.尋價日期_tb.Location = New System.Drawing.Point(1130, 90)
        Me.尋價日期_tb.Name = "尋價日期_tb"
        Me.尋價日期_tb.Size = New System.Drawing.Size(80, 23)
        '
        '驗證碼1_tb
        '
        Me.驗證碼1_tb.Location = New System.Drawing.Point(1215, 90)
        Me.驗證碼1_tb.Name = "驗證碼1_tb"
        Me.驗證碼1_tb.Size = New System.Drawing.Size(65, 23)
        '
        '簽名檔_pb
        '
        Me.簽名檔_pb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.簽名檔_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.簽名檔_pb.Location = New System.Drawing.Point(1290, 6)
        Me.簽名檔_pb.Name = "簽名檔_pb"
        Me.簽名檔_pb.Size = New System.Drawing.Size(195, 110)
        '
        '物料圖檔_pb
        '
        Me.物料圖檔_pb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.物料圖檔_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖檔_pb.Location = New System.Drawing.Point(1290, 120)
        Me.物料圖檔_pb.Name = "物料圖檔_pb"
        Me.物料圖檔_pb.Size = New System.Drawing.Size(195, 195)
        '
        '明細_dgv
        '
        Me.明細_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.明細_dgv.ContextMenuStrip = Me.ContextMenuStrip1
        Me.明細_dgv.Location = New System.Drawing.Point(310, 120)
        Me.明細_dgv.Name = "明細_dgv"
        Me.明細_dgv.Size = New System.Drawing.Size(975, 708)
        '
        '採購單號_lb
        '
        Me.採購單號_lb.AutoSize = True
        Me.採購單號_lb.Location = New System.Drawing.Point(5, 9)
        Me.採購單號_lb.Name = "採購單號_lb"
        Me.採購單號_lb.Size = New System.Drawing.Size(56, 17)
        Me.採購單號_lb.Text = "採購單號"
        '
        '採購單號1_tb
        '
        Me.採購單號1_tb.Location = New System.Drawing.Point(65, 6)
        Me.採購單號1_tb.Name = "採購單號1_tb"
        Me.採購單號1_tb.Size = New System.Drawing.Size(200, 23)
        '
        '指定入庫單號_lb
        '
        Me.指定入庫單號_lb.AutoSize = True
        Me.指定入庫單號_lb.Location = New System.Drawing.Point(275, 9)
        Me.指定入庫單號_lb.Name = "指定入庫單號_lb"
        Me.指定入庫單號_lb.Size = New System.Drawing.Size(80, 17)
        Me.指定入庫單號_lb.Text = "指定入庫單號"
        '
        '指定入庫單號_tb
        '
        Me.指定入庫單號_tb.Location = New System.Drawing.Point(360, 6)
        Me.指定入庫單號_tb.Name = "指定入庫單號_tb"
        Me.指定入庫單號_tb.Size = New System.Drawing.Size(160, 23)
        '
        '開立指定入庫單_bt
        '
        Me.開立指定入庫單_bt.Location = New System.Drawing.Point(530, 4)
        Me.開立指定入庫單_bt.Name = "開立指定入庫單_bt"
        Me.開立指定入庫單_bt.Size = New System.Drawing.Size(110, 27)
        Me.開立指定入庫單_bt.Text = "開立指定入庫單"
        '
        '選定內容加入指定入庫申請單_bt
        '
        Me.選定內容加入指定入庫申請單_bt.Location = New System.Drawing.Point(645, 4)
        Me.選定內容加入指定入庫申請單_bt.Name = "選定內容加入指定入庫申請單_bt"
        Me.選定內容加入指定入庫申請單_bt.Size = New System.Drawing.Size(180, 27)
        Me.選定內容加入指定入庫申請單_bt.Text = "選定內容加入指定入庫申請單"
        '
        '指定入庫申請單建立完成_bt
        '
        Me.指定入庫申請單建立完成_bt.Location = New System.Drawing.Point(830, 4)
        Me.指定入庫申請單建立完成_bt.Name = "指定入庫申請單建立完成_bt"
        Me.指定入庫申請單建立完成_bt.Size = New System.Drawing.Size(160, 27)
        Me.指定入庫申請單建立完成_bt.Text = "指定入庫申請單建立完成"
        '
        '全部選擇_bt
        '
        Me.全部選擇_bt.Location = New System.Drawing.Point(995, 4)
        Me.全部選擇_bt.Name = "全部選擇_bt"
        Me.全部選擇_bt.Size = New System.Drawing.Size(80, 27)
        Me.全部選擇_bt.Text = "全部選擇"
        '
        '全部取消_bt
        '
        Me.全部取消_bt.Location = New System.Drawing.Point(1080, 4)
        Me.全部取消_bt.Name = "全部取消_bt"
        Me.全部取消_bt.Size = New System.Drawing.Size(80, 27)
        Me.全部取消_bt.Text = "全部取消"
        '
        '未入庫_dgv
        '
        Me.未入庫_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.未入庫_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.未入庫_dgv.ContextMenuStrip = Me.ContextMenuStrip2
        Me.未入庫_dgv.Location = New System.Drawing.Point(5, 36)
        Me.未入庫_dgv.Name = "未入庫_dgv"
        Me.未入庫_dgv.Size = New System.Drawing.Size(1280, 260)
        '
        '物料圖檔1_pb
        '
        Me.物料圖檔1_pb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.物料圖檔1_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.物料圖檔1_pb.Location = New System.Drawing.Point(1290, 36)
        Me.物料圖檔1_pb.Name = "物料圖檔1_pb"
        Me.物料圖檔1_pb.Size = New System.Drawing.Size(195, 195)
        '
        '指定入庫單號1_lb
        '
        Me.指定入庫單號1_lb.AutoSize = True
        Me.指定入庫單號1_lb.Location = New System.Drawing.Point(310, 305)
        Me.指定入庫單號1_lb.Name = "指定入庫單號1_lb"
        Me.指定入庫單號1_lb.Size = New System.Drawing.Size(80, 17)
        Me.指定入庫單號1_lb.Text = "指定入庫單號"
        '
        '指定入庫單號1_tb
        '
        Me.指定入庫單號1_tb.Location = New System.Drawing.Point(395, 302)
        Me.指定入庫單號1_tb.Name = "指定入庫單號1_tb"
        Me.指定入庫單號1_tb.Size = New System.Drawing.Size(160, 23)
        '
        '入庫申請_dgv
        '
        Me.入庫申請_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.入庫申請_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.入庫申請_dgv.ReadOnly = True
        Me.入庫申請_dgv.Location = New System.Drawing.Point(5, 330)
        Me.入庫申請_dgv.Name = "入庫申請_dgv"
        Me.入庫申請_dgv.Size = New System.Drawing.Size(300, 498)
        '
        '入庫明細_dgv
        '
        Me.入庫明細_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.入庫明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.入庫明細_dgv.Location = New System.Drawing.Point(310, 330)
        Me.入庫明細_dgv.Name = "入庫明細_dgv"
        Me.入庫明細_dgv.Size = New System.Drawing.Size(1175, 498)
        '
        '無料明細_dgv
        '
        Me.無料明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.無料明細_dgv.ReadOnly = True
        Me.無料明細_dgv.Location = New System.Drawing.Point(5, 5)
        Me.無料明細_dgv.Name = "無料明細_dgv"
        Me.無料明細_dgv.Size = New System.Drawing.Size(400, 400)
        '
        '群組編碼_lb
        '
        Me.群組編碼_lb.AutoSize = True
        Me.群組編碼_lb.Location = New System.Drawing.Point(415, 9)
        Me.群組編碼_lb.Name = "群組編碼_lb"
        Me.群組編碼_lb.Size = New System.Drawing.Size(56, 17)
        Me.群組編碼_lb.Text = "群組編碼"
        '
        '群組編碼_cb
        '
        Me.群組編碼_cb.Location = New System.Drawing.Point(480, 6)
        Me.群組編碼_cb.Name = "群組編碼_cb"
        Me.群組編碼_cb.Size = New System.Drawing.Size(150, 23)
        '
        '物料清單_dgv
        '
        Me.物料清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.物料清單_dgv.Location = New System.Drawing.Point(415, 36)
        Me.物料清單_dgv.Name = "物料清單_dgv"
        Me.物料清單_dgv.Size = New System.Drawing.Size(400, 370)
        '
        '料號_lb
        '
        Me.料號_lb.AutoSize = True
        Me.料號_lb.Location = New System.Drawing.Point(825, 9)
        Me.料號_lb.Name = "料號_lb"
        Me.料號_lb.Size = New System.Drawing.Size(34, 17)
        Me.料號_lb.Text = "料號"
        '
        '料號_tb
        '
        Me.料號_tb.Location = New System.Drawing.Point(865, 6)
        Me.料號_tb.Name = "料號_tb"
        Me.料號_tb.Size = New System.Drawing.Size(200, 23)
        '
        '物料規格_dgv
        '
        Me.物料規格_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.物料規格_dgv.Location = New System.Drawing.Point(825, 36)
        Me.物料規格_dgv.Name = "物料規格_dgv"
        Me.物料規格_dgv.Size = New System.Drawing.Size(640, 370)
        '
        '語言_dgv
        '
        Me.語言_dgv.Location = New System.Drawing.Point(5, 415)
        Me.語言_dgv.Name = "語言_dgv"
        Me.語言_dgv.Size = New System.Drawing.Size(400, 200)
        '
        '語轉扭_bt
        '
        Me.語轉扭_bt.Location = New System.Drawing.Point(415, 415)
        Me.語轉扭_bt.Name = "語轉扭_bt"
        Me.語轉扭_bt.Size = New System.Drawing.Size(100, 27)
        Me.語轉扭_bt.Text = "語言轉換"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AAAToolStripMenuItem, Me.BBBToolStripMenuItem, Me.DDDSegarkanToolStripMenuItem, Me.全部選擇PilihSemuaToolStripMenuItem, Me.全部取消BatalkanSemuaToolStripMenuItem, Me.確定收貨BertekadUntukMenerimaBarangToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(241, 136)
        '
        'AAAToolStripMenuItem
        '
        Me.AAAToolStripMenuItem.Name = "AAAToolStripMenuItem"
        Me.AAAToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AAAToolStripMenuItem.Text = "建築物料來料驗收單"
        '
        'BBBToolStripMenuItem
        '
        Me.BBBToolStripMenuItem.Name = "BBBToolStripMenuItem"
        Me.BBBToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.BBBToolStripMenuItem.Text = "物料驗收後指定入庫申請"
        '
        'DDDSegarkanToolStripMenuItem
        '
        Me.DDDSegarkanToolStripMenuItem.Name = "DDDSegarkanToolStripMenuItem"
        Me.DDDSegarkanToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.DDDSegarkanToolStripMenuItem.Text = "重新整理 Segarkan"
        '
        '全部選擇PilihSemuaToolStripMenuItem
        '
        Me.全部選擇PilihSemuaToolStripMenuItem.Name = "全部選擇PilihSemuaToolStripMenuItem"
        Me.全部選擇PilihSemuaToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.全部選擇PilihSemuaToolStripMenuItem.Text = "全部選擇 Pilih Semua"
        '
        '全部取消BatalkanSemuaToolStripMenuItem
        '
        Me.全部取消BatalkanSemuaToolStripMenuItem.Name = "全部取消BatalkanSemuaToolStripMenuItem"
        Me.全部取消BatalkanSemuaToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.全部取消BatalkanSemuaToolStripMenuItem.Text = "全部取消 Batalkan Semua"
        '
        '確定收貨BertekadUntukMenerimaBarangToolStripMenuItem
        '
        Me.確定收貨BertekadUntukMenerimaBarangToolStripMenuItem.Name = "確定收貨BertekadUntukMenerimaBarangToolStripMenuItem"
        Me.確定收貨BertekadUntukMenerimaBarangToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.確定收貨BertekadUntukMenerimaBarangToolStripMenuItem.Text = "確定收貨 Bertekad untuk menerima barang"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AAAToolStripMenuItem1, Me.BBBToolStripMenuItem1, Me.DDDToolStripMenuItem1, Me.EEEToolStripMenuItem, Me.FFFToolStripMenuItem, Me.GGGToolStripMenuItem, Me.ToolStripSeparator4, Me.開立指定入庫單_tsm, Me.選定內容加入指定入庫申請單_tsm, Me.指定入庫申請單建立完成_tsm})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(241, 224)
        '
        'AAAToolStripMenuItem1
        '
        Me.AAAToolStripMenuItem1.Name = "AAAToolStripMenuItem1"
        Me.AAAToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.AAAToolStripMenuItem1.Text = "建築物料來料驗收單"
        '
        'BBBToolStripMenuItem1
        '
        Me.BBBToolStripMenuItem1.Name = "BBBToolStripMenuItem1"
        Me.BBBToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.BBBToolStripMenuItem1.Text = "物料驗收後指定入庫申請"
        '
        'DDDToolStripMenuItem1
        '
        Me.DDDToolStripMenuItem1.Name = "DDDToolStripMenuItem1"
        Me.DDDToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.DDDToolStripMenuItem1.Text = "重新整理"
        '
        'EEEToolStripMenuItem
        '
        Me.EEEToolStripMenuItem.Name = "EEEToolStripMenuItem"
        Me.EEEToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EEEToolStripMenuItem.Text = "查詢採購單號"
        '
        'FFFToolStripMenuItem
        '
        Me.FFFToolStripMenuItem.Name = "FFFToolStripMenuItem"
        Me.FFFToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.FFFToolStripMenuItem.Text = "選擇同一採購單"
        '
        'GGGToolStripMenuItem
        '
        Me.GGGToolStripMenuItem.Name = "GGGToolStripMenuItem"
        Me.GGGToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.GGGToolStripMenuItem.Text = "全部取消"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(237, 6)
        '
        '開立指定入庫單_tsm
        '
        Me.開立指定入庫單_tsm.Name = "開立指定入庫單_tsm"
        Me.開立指定入庫單_tsm.Size = New System.Drawing.Size(240, 22)
        Me.開立指定入庫單_tsm.Text = "開立指定入庫單"
        '
        '選定內容加入指定入庫申請單_tsm
        '
        Me.選定內容加入指定入庫申請單_tsm.Name = "選定內容加入指定入庫申請單_tsm"
        Me.選定內容加入指定入庫申請單_tsm.Size = New System.Drawing.Size(240, 22)
        Me.選定內容加入指定入庫申請單_tsm.Text = "選定內容加入指定入庫申請單"
        '
        '指定入庫申請單建立完成_tsm
        '
        Me.指定入庫申請單建立完成_tsm.Name = "指定入庫申請單建立完成_tsm"
        Me.指定入庫申請單建立完成_tsm.Size = New System.Drawing.Size(240, 22)
        Me.指定入庫申請單建立完成_tsm.Text = "指定入庫申請單建立完成"
        '
        'ToolTip1
        '
        '
        '採購單驗收
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ClientSize = New System.Drawing.Size(1500, 900)
        Me.Text = "採購單驗收"
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "採購單驗收"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.語言_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料規格_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.無料明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.入庫明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.入庫申請_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖檔1_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.未入庫_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.物料圖檔_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.簽名檔_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.已核准_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SYS_DEBUG_tp.ResumeLayout(False)
        Me.SYS_DEBUG_tp.PerformLayout()
        Me.物料驗收後指定入庫申請_tp.ResumeLayout(False)
        Me.物料驗收後指定入庫申請_tp.PerformLayout()
        Me.建築物料來料驗收單_tp.ResumeLayout(False)
        Me.建築物料來料驗收單_tp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        ' The grids whose queries carry a picture field get its image column under Mono too
        Mono圖片欄.補圖片欄(Me.明細_dgv)
        Mono圖片欄.補圖片欄(Me.未入庫_dgv)
        Mono圖片欄.補圖片欄(Me.入庫明細_dgv)
        ' and the grids whose code hides columns share their width among the visible ones
        Mono填滿欄寬.填滿欄寬(Me.已核准_dgv)
        Mono填滿欄寬.填滿欄寬(Me.明細_dgv)
        Mono填滿欄寬.填滿欄寬(Me.未入庫_dgv)
        Mono填滿欄寬.填滿欄寬(Me.入庫明細_dgv)
        Mono填滿欄寬.填滿欄寬(Me.無料明細_dgv)
        Mono填滿欄寬.填滿欄寬(Me.物料清單_dgv)
        Mono填滿欄寬.填滿欄寬(Me.物料規格_dgv)

    End Sub

    Friend WithEvents 供應商編碼_tb As TextBox
    Friend WithEvents 倉名編號_tb As TextBox
    Friend WithEvents 倉級_tb As TextBox
    Friend WithEvents 圖片編碼_tb As TextBox
    Friend WithEvents 尋價日期_tb As TextBox
    Friend WithEvents 已核准_dgv As DataGridView
    Friend WithEvents 廠商_cb As ComboBox
    Friend WithEvents 核對員_tb As TextBox
    Friend WithEvents 核對日期_tb As TextBox
    Friend WithEvents 簽名檔_pb As PictureBox
    Friend WithEvents 詢價員_tb As TextBox
    Friend WithEvents 選擇公司_cb As ComboBox
    Friend WithEvents 需求日期_dtp As DateTimePicker
    Friend WithEvents 驗證碼1_tb As TextBox
    Friend WithEvents 驗證碼_tb As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents AAAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BBBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DDDSegarkanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 全部選擇PilihSemuaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 全部取消BatalkanSemuaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 確定收貨BertekadUntukMenerimaBarangToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents AAAToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents BBBToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DDDToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EEEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FFFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GGGToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' EDR/ESTR: number and text (WH + 9 digits) of the next 倉儲明細表 資料流水號. KKK2: the picked
    ''' material's 規格庫編號 (SQLB03..SQLB08). 變色 is set around the first list loads in Load.
    ''' </summary>
    Dim EDR As Integer
    Dim ESTR As String
    Dim KKK2 As String
    Dim 變色 As Boolean
End Class

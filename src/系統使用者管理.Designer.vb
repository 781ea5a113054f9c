Partial Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.姓名_lb = New System.Windows.Forms.Label()
        Me.帳號_lb = New System.Windows.Forms.Label()
        Me.密碼_lb = New System.Windows.Forms.Label()
        Me.NAS帳號_lb = New System.Windows.Forms.Label()
        Me.NAS密碼_lb = New System.Windows.Forms.Label()
        Me.部門_lb = New System.Windows.Forms.Label()
        Me.處別_lb = New System.Windows.Forms.Label()
        Me.課別_lb = New System.Windows.Forms.Label()
        Me.組別_lb = New System.Windows.Forms.Label()
        Me.職稱_lb = New System.Windows.Forms.Label()
        Me.姓名_tb = New System.Windows.Forms.TextBox()
        Me.帳號_tb = New System.Windows.Forms.TextBox()
        Me.密碼_tb = New System.Windows.Forms.TextBox()
        Me.NAS帳號_tb = New System.Windows.Forms.TextBox()
        Me.NAS密碼_tb = New System.Windows.Forms.TextBox()
        Me.部門_cb = New System.Windows.Forms.ComboBox()
        Me.部門1_cb = New System.Windows.Forms.ComboBox()
        Me.處別_cb = New System.Windows.Forms.ComboBox()
        Me.處別1_cb = New System.Windows.Forms.ComboBox()
        Me.課別_cb = New System.Windows.Forms.ComboBox()
        Me.課別1_cb = New System.Windows.Forms.ComboBox()
        Me.組別_cb = New System.Windows.Forms.ComboBox()
        Me.組別1_cb = New System.Windows.Forms.ComboBox()
        Me.職稱_cb = New System.Windows.Forms.ComboBox()
        Me.職稱1_cb = New System.Windows.Forms.ComboBox()
        Me.級別_cb = New System.Windows.Forms.ComboBox()
        Me.新增_bt = New System.Windows.Forms.Button()
        Me.確認新增_bt = New System.Windows.Forms.Button()
        Me.修改1_bt = New System.Windows.Forms.Button()
        Me.修改_bt = New System.Windows.Forms.Button()
        Me.刪除_bt = New System.Windows.Forms.Button()
        Me.顯示密碼_bt = New System.Windows.Forms.Button()
        Me.隱藏密碼_bt = New System.Windows.Forms.Button()
        Me.查詢_bt = New System.Windows.Forms.Button()
        Me.指定預設權限_bt = New System.Windows.Forms.Button()
        Me.自動生成_bt = New System.Windows.Forms.Button()
        Me.語轉扭_bt = New System.Windows.Forms.Button()
        Me.工人_ch = New System.Windows.Forms.CheckBox()
        Me.小間距1_ch = New System.Windows.Forms.CheckBox()
        Me.中間距1_ch = New System.Windows.Forms.CheckBox()
        Me.大間距1_ch = New System.Windows.Forms.CheckBox()
        Me.系統權限 = New System.Windows.Forms.TabControl()
        Me.業務權限_tp = New System.Windows.Forms.TabPage()
        Me.倉儲管理_tp = New System.Windows.Forms.TabPage()
        Me.工程權限_tp = New System.Windows.Forms.TabPage()
        Me.資料庫權限_tp = New System.Windows.Forms.TabPage()
        Me.人事管理_tp = New System.Windows.Forms.TabPage()
        Me.採購管理_tp = New System.Windows.Forms.TabPage()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.CheckBox33 = New System.Windows.Forms.CheckBox()
        Me.CheckBox34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox35 = New System.Windows.Forms.CheckBox()
        Me.CheckBox36 = New System.Windows.Forms.CheckBox()
        Me.CheckBox37 = New System.Windows.Forms.CheckBox()
        Me.CheckBox38 = New System.Windows.Forms.CheckBox()
        Me.CheckBox39 = New System.Windows.Forms.CheckBox()
        Me.CheckBox40 = New System.Windows.Forms.CheckBox()
        Me.CheckBox41 = New System.Windows.Forms.CheckBox()
        Me.CheckBox42 = New System.Windows.Forms.CheckBox()
        Me.CheckBox43 = New System.Windows.Forms.CheckBox()
        Me.CheckBox44 = New System.Windows.Forms.CheckBox()
        Me.CheckBox45 = New System.Windows.Forms.CheckBox()
        Me.CheckBox46 = New System.Windows.Forms.CheckBox()
        Me.CheckBox47 = New System.Windows.Forms.CheckBox()
        Me.CheckBox48 = New System.Windows.Forms.CheckBox()
        Me.CheckBox49 = New System.Windows.Forms.CheckBox()
        Me.CheckBox50 = New System.Windows.Forms.CheckBox()
        Me.CheckBox51 = New System.Windows.Forms.CheckBox()
        Me.CheckBox52 = New System.Windows.Forms.CheckBox()
        Me.CheckBox53 = New System.Windows.Forms.CheckBox()
        Me.CheckBox54 = New System.Windows.Forms.CheckBox()
        Me.CheckBox55 = New System.Windows.Forms.CheckBox()
        Me.CheckBox56 = New System.Windows.Forms.CheckBox()
        Me.CheckBox57 = New System.Windows.Forms.CheckBox()
        Me.CheckBox58 = New System.Windows.Forms.CheckBox()
        Me.CheckBox59 = New System.Windows.Forms.CheckBox()
        Me.CheckBox60 = New System.Windows.Forms.CheckBox()
        Me.CheckBox61 = New System.Windows.Forms.CheckBox()
        Me.CheckBox62 = New System.Windows.Forms.CheckBox()
        Me.CheckBox63 = New System.Windows.Forms.CheckBox()
        Me.CheckBox64 = New System.Windows.Forms.CheckBox()
        Me.CheckBox65 = New System.Windows.Forms.CheckBox()
        Me.CheckBox66 = New System.Windows.Forms.CheckBox()
        Me.CheckBox67 = New System.Windows.Forms.CheckBox()
        Me.CheckBox68 = New System.Windows.Forms.CheckBox()
        Me.CheckBox69 = New System.Windows.Forms.CheckBox()
        Me.CheckBox70 = New System.Windows.Forms.CheckBox()
        Me.CheckBox71 = New System.Windows.Forms.CheckBox()
        Me.CheckBox72 = New System.Windows.Forms.CheckBox()
        Me.CheckBox73 = New System.Windows.Forms.CheckBox()
        Me.CheckBox74 = New System.Windows.Forms.CheckBox()
        Me.CheckBox75 = New System.Windows.Forms.CheckBox()
        Me.CheckBox76 = New System.Windows.Forms.CheckBox()
        Me.CheckBox77 = New System.Windows.Forms.CheckBox()
        Me.CheckBox78 = New System.Windows.Forms.CheckBox()
        Me.CheckBox79 = New System.Windows.Forms.CheckBox()
        Me.CheckBox80 = New System.Windows.Forms.CheckBox()
        Me.CheckBox81 = New System.Windows.Forms.CheckBox()
        Me.CheckBox82 = New System.Windows.Forms.CheckBox()
        Me.CheckBox83 = New System.Windows.Forms.CheckBox()
        Me.CheckBox84 = New System.Windows.Forms.CheckBox()
        Me.CheckBox85 = New System.Windows.Forms.CheckBox()
        Me.CheckBox86 = New System.Windows.Forms.CheckBox()
        Me.CheckBox87 = New System.Windows.Forms.CheckBox()
        Me.CheckBox88 = New System.Windows.Forms.CheckBox()
        Me.CheckBox89 = New System.Windows.Forms.CheckBox()
        Me.CheckBox90 = New System.Windows.Forms.CheckBox()
        Me.CheckBox91 = New System.Windows.Forms.CheckBox()
        Me.CheckBox92 = New System.Windows.Forms.CheckBox()
        Me.CheckBox93 = New System.Windows.Forms.CheckBox()
        Me.CheckBox94 = New System.Windows.Forms.CheckBox()
        Me.CheckBox95 = New System.Windows.Forms.CheckBox()
        Me.CheckBox96 = New System.Windows.Forms.CheckBox()
        Me.CheckBox97 = New System.Windows.Forms.CheckBox()
        Me.CheckBox98 = New System.Windows.Forms.CheckBox()
        Me.CheckBox99 = New System.Windows.Forms.CheckBox()
        Me.CheckBox100 = New System.Windows.Forms.CheckBox()
        Me.CheckBox101 = New System.Windows.Forms.CheckBox()
        Me.CheckBox102 = New System.Windows.Forms.CheckBox()
        Me.CheckBox103 = New System.Windows.Forms.CheckBox()
        Me.CheckBox104 = New System.Windows.Forms.CheckBox()
        Me.CheckBox105 = New System.Windows.Forms.CheckBox()
        Me.CheckBox106 = New System.Windows.Forms.CheckBox()
        Me.CheckBox107 = New System.Windows.Forms.CheckBox()
        Me.CheckBox108 = New System.Windows.Forms.CheckBox()
        Me.CheckBox109 = New System.Windows.Forms.CheckBox()
        Me.CheckBox110 = New System.Windows.Forms.CheckBox()
        Me.CheckBox111 = New System.Windows.Forms.CheckBox()
        Me.CheckBox112 = New System.Windows.Forms.CheckBox()
        Me.CheckBox113 = New System.Windows.Forms.CheckBox()
        Me.CheckBox114 = New System.Windows.Forms.CheckBox()
        Me.CheckBox115 = New System.Windows.Forms.CheckBox()
        Me.CheckBox116 = New System.Windows.Forms.CheckBox()
        Me.CheckBox117 = New System.Windows.Forms.CheckBox()
        Me.CheckBox118 = New System.Windows.Forms.CheckBox()
        Me.CheckBox119 = New System.Windows.Forms.CheckBox()
        Me.CheckBox120 = New System.Windows.Forms.CheckBox()
        Me.CheckBox121 = New System.Windows.Forms.CheckBox()
        Me.CheckBox122 = New System.Windows.Forms.CheckBox()
        Me.CheckBox123 = New System.Windows.Forms.CheckBox()
        Me.CheckBox124 = New System.Windows.Forms.CheckBox()
        Me.CheckBox125 = New System.Windows.Forms.CheckBox()
        Me.CheckBox126 = New System.Windows.Forms.CheckBox()
        Me.CheckBox127 = New System.Windows.Forms.CheckBox()
        Me.CheckBox128 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.清單1_dgv = New System.Windows.Forms.DataGridView()
        Me.清單_dgv = New System.Windows.Forms.DataGridView()
        Me.預設權限_dgv = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.系統權限.SuspendLayout()
        Me.業務權限_tp.SuspendLayout()
        Me.倉儲管理_tp.SuspendLayout()
        Me.工程權限_tp.SuspendLayout()
        Me.資料庫權限_tp.SuspendLayout()
        Me.人事管理_tp.SuspendLayout()
        Me.採購管理_tp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.清單1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.預設權限_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '姓名_lb
        '
        Me.姓名_lb.AutoSize = True
        Me.姓名_lb.Location = New System.Drawing.Point(12, 15)
        Me.姓名_lb.Name = "姓名_lb"
        Me.姓名_lb.TabIndex = 1
        Me.姓名_lb.Text = "姓名"
        '
        '姓名_tb
        '
        Me.姓名_tb.Location = New System.Drawing.Point(82, 12)
        Me.姓名_tb.Name = "姓名_tb"
        Me.姓名_tb.Size = New System.Drawing.Size(160, 23)
        Me.姓名_tb.TabIndex = 2
        '
        '帳號_lb
        '
        Me.帳號_lb.AutoSize = True
        Me.帳號_lb.Location = New System.Drawing.Point(257, 15)
        Me.帳號_lb.Name = "帳號_lb"
        Me.帳號_lb.TabIndex = 3
        Me.帳號_lb.Text = "帳號"
        '
        '帳號_tb
        '
        Me.帳號_tb.Location = New System.Drawing.Point(327, 12)
        Me.帳號_tb.Name = "帳號_tb"
        Me.帳號_tb.Size = New System.Drawing.Size(160, 23)
        Me.帳號_tb.TabIndex = 4
        '
        '密碼_lb
        '
        Me.密碼_lb.AutoSize = True
        Me.密碼_lb.Location = New System.Drawing.Point(502, 15)
        Me.密碼_lb.Name = "密碼_lb"
        Me.密碼_lb.TabIndex = 5
        Me.密碼_lb.Text = "密碼"
        '
        '密碼_tb
        '
        Me.密碼_tb.Location = New System.Drawing.Point(572, 12)
        Me.密碼_tb.Name = "密碼_tb"
        Me.密碼_tb.Size = New System.Drawing.Size(160, 23)
        Me.密碼_tb.TabIndex = 6
        '
        'NAS帳號_lb
        '
        Me.NAS帳號_lb.AutoSize = True
        Me.NAS帳號_lb.Location = New System.Drawing.Point(747, 15)
        Me.NAS帳號_lb.Name = "NAS帳號_lb"
        Me.NAS帳號_lb.TabIndex = 7
        Me.NAS帳號_lb.Text = "NAS帳號"
        '
        'NAS帳號_tb
        '
        Me.NAS帳號_tb.Location = New System.Drawing.Point(817, 12)
        Me.NAS帳號_tb.Name = "NAS帳號_tb"
        Me.NAS帳號_tb.Size = New System.Drawing.Size(160, 23)
        Me.NAS帳號_tb.TabIndex = 8
        '
        'NAS密碼_lb
        '
        Me.NAS密碼_lb.AutoSize = True
        Me.NAS密碼_lb.Location = New System.Drawing.Point(992, 15)
        Me.NAS密碼_lb.Name = "NAS密碼_lb"
        Me.NAS密碼_lb.TabIndex = 9
        Me.NAS密碼_lb.Text = "NAS密碼"
        '
        'NAS密碼_tb
        '
        Me.NAS密碼_tb.Location = New System.Drawing.Point(1062, 12)
        Me.NAS密碼_tb.Name = "NAS密碼_tb"
        Me.NAS密碼_tb.Size = New System.Drawing.Size(160, 23)
        Me.NAS密碼_tb.TabIndex = 10
        '
        '部門_lb
        '
        Me.部門_lb.AutoSize = True
        Me.部門_lb.Location = New System.Drawing.Point(12, 53)
        Me.部門_lb.Name = "部門_lb"
        Me.部門_lb.TabIndex = 11
        Me.部門_lb.Text = "部門"
        '
        '部門_cb
        '
        Me.部門_cb.FormattingEnabled = True
        Me.部門_cb.Location = New System.Drawing.Point(82, 50)
        Me.部門_cb.Name = "部門_cb"
        Me.部門_cb.Size = New System.Drawing.Size(220, 24)
        Me.部門_cb.TabIndex = 12
        '
        '部門1_cb
        '
        Me.部門1_cb.FormattingEnabled = True
        Me.部門1_cb.Location = New System.Drawing.Point(307, 50)
        Me.部門1_cb.Name = "部門1_cb"
        Me.部門1_cb.Size = New System.Drawing.Size(120, 24)
        Me.部門1_cb.TabIndex = 13
        '
        '處別_lb
        '
        Me.處別_lb.AutoSize = True
        Me.處別_lb.Location = New System.Drawing.Point(442, 53)
        Me.處別_lb.Name = "處別_lb"
        Me.處別_lb.TabIndex = 14
        Me.處別_lb.Text = "處別"
        '
        '處別_cb
        '
        Me.處別_cb.FormattingEnabled = True
        Me.處別_cb.Location = New System.Drawing.Point(512, 50)
        Me.處別_cb.Name = "處別_cb"
        Me.處別_cb.Size = New System.Drawing.Size(220, 24)
        Me.處別_cb.TabIndex = 15
        '
        '處別1_cb
        '
        Me.處別1_cb.FormattingEnabled = True
        Me.處別1_cb.Location = New System.Drawing.Point(737, 50)
        Me.處別1_cb.Name = "處別1_cb"
        Me.處別1_cb.Size = New System.Drawing.Size(120, 24)
        Me.處別1_cb.TabIndex = 16
        '
        '課別_lb
        '
        Me.課別_lb.AutoSize = True
        Me.課別_lb.Location = New System.Drawing.Point(872, 53)
        Me.課別_lb.Name = "課別_lb"
        Me.課別_lb.TabIndex = 17
        Me.課別_lb.Text = "課別"
        '
        '課別_cb
        '
        Me.課別_cb.FormattingEnabled = True
        Me.課別_cb.Location = New System.Drawing.Point(942, 50)
        Me.課別_cb.Name = "課別_cb"
        Me.課別_cb.Size = New System.Drawing.Size(220, 24)
        Me.課別_cb.TabIndex = 18
        '
        '課別1_cb
        '
        Me.課別1_cb.FormattingEnabled = True
        Me.課別1_cb.Location = New System.Drawing.Point(1167, 50)
        Me.課別1_cb.Name = "課別1_cb"
        Me.課別1_cb.Size = New System.Drawing.Size(120, 24)
        Me.課別1_cb.TabIndex = 19
        '
        '組別_lb
        '
        Me.組別_lb.AutoSize = True
        Me.組別_lb.Location = New System.Drawing.Point(12, 88)
        Me.組別_lb.Name = "組別_lb"
        Me.組別_lb.TabIndex = 20
        Me.組別_lb.Text = "組別"
        '
        '組別_cb
        '
        Me.組別_cb.FormattingEnabled = True
        Me.組別_cb.Location = New System.Drawing.Point(82, 85)
        Me.組別_cb.Name = "組別_cb"
        Me.組別_cb.Size = New System.Drawing.Size(220, 24)
        Me.組別_cb.TabIndex = 21
        '
        '組別1_cb
        '
        Me.組別1_cb.FormattingEnabled = True
        Me.組別1_cb.Location = New System.Drawing.Point(307, 85)
        Me.組別1_cb.Name = "組別1_cb"
        Me.組別1_cb.Size = New System.Drawing.Size(120, 24)
        Me.組別1_cb.TabIndex = 22
        '
        '職稱_lb
        '
        Me.職稱_lb.AutoSize = True
        Me.職稱_lb.Location = New System.Drawing.Point(442, 88)
        Me.職稱_lb.Name = "職稱_lb"
        Me.職稱_lb.TabIndex = 23
        Me.職稱_lb.Text = "職稱"
        '
        '職稱_cb
        '
        Me.職稱_cb.FormattingEnabled = True
        Me.職稱_cb.Location = New System.Drawing.Point(512, 85)
        Me.職稱_cb.Name = "職稱_cb"
        Me.職稱_cb.Size = New System.Drawing.Size(220, 24)
        Me.職稱_cb.TabIndex = 24
        '
        '職稱1_cb
        '
        Me.職稱1_cb.FormattingEnabled = True
        Me.職稱1_cb.Location = New System.Drawing.Point(737, 85)
        Me.職稱1_cb.Name = "職稱1_cb"
        Me.職稱1_cb.Size = New System.Drawing.Size(120, 24)
        Me.職稱1_cb.TabIndex = 25
        '
        '級別_cb
        '
        Me.級別_cb.FormattingEnabled = True
        Me.級別_cb.Location = New System.Drawing.Point(882, 85)
        Me.級別_cb.Name = "級別_cb"
        Me.級別_cb.Size = New System.Drawing.Size(60, 24)
        Me.級別_cb.TabIndex = 26
        '
        '新增_bt
        '
        Me.新增_bt.Location = New System.Drawing.Point(12, 120)
        Me.新增_bt.Name = "新增_bt"
        Me.新增_bt.Size = New System.Drawing.Size(90, 30)
        Me.新增_bt.TabIndex = 27
        Me.新增_bt.Text = "新增"
        Me.新增_bt.UseVisualStyleBackColor = True
        '
        '確認新增_bt
        '
        Me.確認新增_bt.Location = New System.Drawing.Point(108, 120)
        Me.確認新增_bt.Name = "確認新增_bt"
        Me.確認新增_bt.Size = New System.Drawing.Size(90, 30)
        Me.確認新增_bt.TabIndex = 28
        Me.確認新增_bt.Text = "新增存檔"
        Me.確認新增_bt.UseVisualStyleBackColor = True
        '
        '修改1_bt
        '
        Me.修改1_bt.Location = New System.Drawing.Point(204, 120)
        Me.修改1_bt.Name = "修改1_bt"
        Me.修改1_bt.Size = New System.Drawing.Size(90, 30)
        Me.修改1_bt.TabIndex = 29
        Me.修改1_bt.Text = "修改"
        Me.修改1_bt.UseVisualStyleBackColor = True
        '
        '修改_bt
        '
        Me.修改_bt.Location = New System.Drawing.Point(300, 120)
        Me.修改_bt.Name = "修改_bt"
        Me.修改_bt.Size = New System.Drawing.Size(90, 30)
        Me.修改_bt.TabIndex = 30
        Me.修改_bt.Text = "修改存檔"
        Me.修改_bt.UseVisualStyleBackColor = True
        '
        '刪除_bt
        '
        Me.刪除_bt.Location = New System.Drawing.Point(396, 120)
        Me.刪除_bt.Name = "刪除_bt"
        Me.刪除_bt.Size = New System.Drawing.Size(90, 30)
        Me.刪除_bt.TabIndex = 31
        Me.刪除_bt.Text = "刪除"
        Me.刪除_bt.UseVisualStyleBackColor = True
        '
        '顯示密碼_bt
        '
        Me.顯示密碼_bt.Location = New System.Drawing.Point(492, 120)
        Me.顯示密碼_bt.Name = "顯示密碼_bt"
        Me.顯示密碼_bt.Size = New System.Drawing.Size(90, 30)
        Me.顯示密碼_bt.TabIndex = 32
        Me.顯示密碼_bt.Text = "顯示密碼"
        Me.顯示密碼_bt.UseVisualStyleBackColor = True
        '
        '隱藏密碼_bt
        '
        Me.隱藏密碼_bt.Location = New System.Drawing.Point(588, 120)
        Me.隱藏密碼_bt.Name = "隱藏密碼_bt"
        Me.隱藏密碼_bt.Size = New System.Drawing.Size(90, 30)
        Me.隱藏密碼_bt.TabIndex = 33
        Me.隱藏密碼_bt.Text = "隱藏密碼"
        Me.隱藏密碼_bt.UseVisualStyleBackColor = True
        '
        '查詢_bt
        '
        Me.查詢_bt.Location = New System.Drawing.Point(684, 120)
        Me.查詢_bt.Name = "查詢_bt"
        Me.查詢_bt.Size = New System.Drawing.Size(90, 30)
        Me.查詢_bt.TabIndex = 34
        Me.查詢_bt.Text = "查詢"
        Me.查詢_bt.UseVisualStyleBackColor = True
        '
        '指定預設權限_bt
        '
        Me.指定預設權限_bt.Location = New System.Drawing.Point(780, 120)
        Me.指定預設權限_bt.Name = "指定預設權限_bt"
        Me.指定預設權限_bt.Size = New System.Drawing.Size(110, 30)
        Me.指定預設權限_bt.TabIndex = 35
        Me.指定預設權限_bt.Text = "指定預設權限"
        Me.指定預設權限_bt.UseVisualStyleBackColor = True
        '
        '自動生成_bt
        '
        Me.自動生成_bt.Location = New System.Drawing.Point(896, 120)
        Me.自動生成_bt.Name = "自動生成_bt"
        Me.自動生成_bt.Size = New System.Drawing.Size(90, 30)
        Me.自動生成_bt.TabIndex = 36
        Me.自動生成_bt.Text = "自動生成"
        Me.自動生成_bt.UseVisualStyleBackColor = True
        '
        '語轉扭_bt
        '
        Me.語轉扭_bt.Location = New System.Drawing.Point(992, 120)
        Me.語轉扭_bt.Name = "語轉扭_bt"
        Me.語轉扭_bt.Size = New System.Drawing.Size(90, 30)
        Me.語轉扭_bt.TabIndex = 37
        Me.語轉扭_bt.Text = "語轉"
        Me.語轉扭_bt.UseVisualStyleBackColor = True
        '
        '工人_ch
        '
        Me.工人_ch.AutoSize = True
        Me.工人_ch.Location = New System.Drawing.Point(1320, 14)
        Me.工人_ch.Name = "工人_ch"
        Me.工人_ch.TabIndex = 38
        Me.工人_ch.Text = "工人"
        Me.工人_ch.UseVisualStyleBackColor = True
        '
        '小間距1_ch
        '
        Me.小間距1_ch.AutoSize = True
        Me.小間距1_ch.Location = New System.Drawing.Point(1108, 125)
        Me.小間距1_ch.Name = "小間距1_ch"
        Me.小間距1_ch.TabIndex = 39
        Me.小間距1_ch.Text = "小間距"
        Me.小間距1_ch.UseVisualStyleBackColor = True
        '
        '中間距1_ch
        '
        Me.中間距1_ch.AutoSize = True
        Me.中間距1_ch.Location = New System.Drawing.Point(1188, 125)
        Me.中間距1_ch.Name = "中間距1_ch"
        Me.中間距1_ch.TabIndex = 40
        Me.中間距1_ch.Text = "中間距"
        Me.中間距1_ch.UseVisualStyleBackColor = True
        '
        '大間距1_ch
        '
        Me.大間距1_ch.AutoSize = True
        Me.大間距1_ch.Location = New System.Drawing.Point(1268, 125)
        Me.大間距1_ch.Name = "大間距1_ch"
        Me.大間距1_ch.TabIndex = 41
        Me.大間距1_ch.Text = "大間距"
        Me.大間距1_ch.UseVisualStyleBackColor = True
        '
        '系統權限
        '
        Me.系統權限.Controls.Add(Me.業務權限_tp)
        Me.系統權限.Controls.Add(Me.倉儲管理_tp)
        Me.系統權限.Controls.Add(Me.工程權限_tp)
        Me.系統權限.Controls.Add(Me.資料庫權限_tp)
        Me.系統權限.Controls.Add(Me.人事管理_tp)
        Me.系統權限.Controls.Add(Me.採購管理_tp)
        Me.系統權限.Location = New System.Drawing.Point(12, 160)
        Me.系統權限.Name = "系統權限"
        Me.系統權限.SelectedIndex = 0
        Me.系統權限.Size = New System.Drawing.Size(1560, 270)
        Me.系統權限.TabIndex = 42
        '
        '業務權限_tp
        '
        Me.業務權限_tp.Controls.Add(Me.CheckBox5)
        Me.業務權限_tp.Controls.Add(Me.CheckBox52)
        Me.業務權限_tp.Controls.Add(Me.CheckBox60)
        Me.業務權限_tp.Controls.Add(Me.CheckBox61)
        Me.業務權限_tp.Controls.Add(Me.CheckBox62)
        Me.業務權限_tp.Controls.Add(Me.CheckBox98)
        Me.業務權限_tp.Controls.Add(Me.CheckBox99)
        Me.業務權限_tp.Controls.Add(Me.CheckBox101)
        Me.業務權限_tp.Controls.Add(Me.CheckBox102)
        Me.業務權限_tp.Controls.Add(Me.CheckBox103)
        Me.業務權限_tp.Controls.Add(Me.CheckBox107)
        Me.業務權限_tp.Controls.Add(Me.CheckBox114)
        Me.業務權限_tp.Controls.Add(Me.CheckBox116)
        Me.業務權限_tp.Controls.Add(Me.CheckBox123)
        Me.業務權限_tp.Controls.Add(Me.CheckBox124)
        Me.業務權限_tp.Controls.Add(Me.CheckBox125)
        Me.業務權限_tp.Controls.Add(Me.CheckBox126)
        Me.業務權限_tp.Controls.Add(Me.CheckBox127)
        Me.業務權限_tp.Controls.Add(Me.CheckBox128)
        Me.業務權限_tp.Location = New System.Drawing.Point(4, 25)
        Me.業務權限_tp.Name = "業務權限_tp"
        Me.業務權限_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.業務權限_tp.Size = New System.Drawing.Size(1552, 241)
        Me.業務權限_tp.TabIndex = 43
        Me.業務權限_tp.Text = "業務權限"
        Me.業務權限_tp.UseVisualStyleBackColor = True
        '
        '倉儲管理_tp
        '
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox6)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox11)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox12)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox13)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox14)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox20)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox25)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox26)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox27)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox28)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox29)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox30)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox31)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox33)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox34)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox35)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox36)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox37)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox38)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox39)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox42)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox51)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox72)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox73)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox74)
        Me.倉儲管理_tp.Controls.Add(Me.CheckBox75)
        Me.倉儲管理_tp.Location = New System.Drawing.Point(4, 25)
        Me.倉儲管理_tp.Name = "倉儲管理_tp"
        Me.倉儲管理_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.倉儲管理_tp.Size = New System.Drawing.Size(1552, 241)
        Me.倉儲管理_tp.TabIndex = 44
        Me.倉儲管理_tp.Text = "倉儲管理"
        Me.倉儲管理_tp.UseVisualStyleBackColor = True
        '
        '工程權限_tp
        '
        Me.工程權限_tp.Controls.Add(Me.CheckBox7)
        Me.工程權限_tp.Controls.Add(Me.CheckBox8)
        Me.工程權限_tp.Controls.Add(Me.CheckBox9)
        Me.工程權限_tp.Controls.Add(Me.CheckBox15)
        Me.工程權限_tp.Controls.Add(Me.CheckBox16)
        Me.工程權限_tp.Controls.Add(Me.CheckBox17)
        Me.工程權限_tp.Controls.Add(Me.CheckBox18)
        Me.工程權限_tp.Controls.Add(Me.CheckBox22)
        Me.工程權限_tp.Controls.Add(Me.CheckBox23)
        Me.工程權限_tp.Controls.Add(Me.CheckBox24)
        Me.工程權限_tp.Controls.Add(Me.CheckBox32)
        Me.工程權限_tp.Controls.Add(Me.CheckBox40)
        Me.工程權限_tp.Controls.Add(Me.CheckBox46)
        Me.工程權限_tp.Controls.Add(Me.CheckBox47)
        Me.工程權限_tp.Controls.Add(Me.CheckBox48)
        Me.工程權限_tp.Controls.Add(Me.CheckBox49)
        Me.工程權限_tp.Controls.Add(Me.CheckBox50)
        Me.工程權限_tp.Controls.Add(Me.CheckBox53)
        Me.工程權限_tp.Controls.Add(Me.CheckBox54)
        Me.工程權限_tp.Controls.Add(Me.CheckBox55)
        Me.工程權限_tp.Controls.Add(Me.CheckBox56)
        Me.工程權限_tp.Controls.Add(Me.CheckBox57)
        Me.工程權限_tp.Controls.Add(Me.CheckBox58)
        Me.工程權限_tp.Controls.Add(Me.CheckBox59)
        Me.工程權限_tp.Controls.Add(Me.CheckBox64)
        Me.工程權限_tp.Controls.Add(Me.CheckBox65)
        Me.工程權限_tp.Controls.Add(Me.CheckBox66)
        Me.工程權限_tp.Controls.Add(Me.CheckBox67)
        Me.工程權限_tp.Controls.Add(Me.CheckBox68)
        Me.工程權限_tp.Controls.Add(Me.CheckBox69)
        Me.工程權限_tp.Controls.Add(Me.CheckBox70)
        Me.工程權限_tp.Controls.Add(Me.CheckBox71)
        Me.工程權限_tp.Controls.Add(Me.CheckBox76)
        Me.工程權限_tp.Controls.Add(Me.CheckBox77)
        Me.工程權限_tp.Controls.Add(Me.CheckBox78)
        Me.工程權限_tp.Controls.Add(Me.CheckBox79)
        Me.工程權限_tp.Controls.Add(Me.CheckBox80)
        Me.工程權限_tp.Controls.Add(Me.CheckBox81)
        Me.工程權限_tp.Controls.Add(Me.CheckBox82)
        Me.工程權限_tp.Controls.Add(Me.CheckBox85)
        Me.工程權限_tp.Controls.Add(Me.CheckBox86)
        Me.工程權限_tp.Controls.Add(Me.CheckBox89)
        Me.工程權限_tp.Controls.Add(Me.CheckBox90)
        Me.工程權限_tp.Controls.Add(Me.CheckBox91)
        Me.工程權限_tp.Controls.Add(Me.CheckBox92)
        Me.工程權限_tp.Controls.Add(Me.CheckBox93)
        Me.工程權限_tp.Controls.Add(Me.CheckBox94)
        Me.工程權限_tp.Controls.Add(Me.CheckBox95)
        Me.工程權限_tp.Controls.Add(Me.CheckBox96)
        Me.工程權限_tp.Controls.Add(Me.CheckBox97)
        Me.工程權限_tp.Controls.Add(Me.CheckBox100)
        Me.工程權限_tp.Controls.Add(Me.CheckBox104)
        Me.工程權限_tp.Controls.Add(Me.CheckBox105)
        Me.工程權限_tp.Controls.Add(Me.CheckBox106)
        Me.工程權限_tp.Controls.Add(Me.CheckBox108)
        Me.工程權限_tp.Controls.Add(Me.CheckBox109)
        Me.工程權限_tp.Controls.Add(Me.CheckBox110)
        Me.工程權限_tp.Controls.Add(Me.CheckBox111)
        Me.工程權限_tp.Controls.Add(Me.CheckBox112)
        Me.工程權限_tp.Controls.Add(Me.CheckBox113)
        Me.工程權限_tp.Location = New System.Drawing.Point(4, 25)
        Me.工程權限_tp.Name = "工程權限_tp"
        Me.工程權限_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.工程權限_tp.Size = New System.Drawing.Size(1552, 241)
        Me.工程權限_tp.TabIndex = 45
        Me.工程權限_tp.Text = "工程權限"
        Me.工程權限_tp.UseVisualStyleBackColor = True
        '
        '資料庫權限_tp
        '
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox1)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox2)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox3)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox4)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox10)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox19)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox21)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox41)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox43)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox44)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox45)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox84)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox87)
        Me.資料庫權限_tp.Controls.Add(Me.CheckBox88)
        Me.資料庫權限_tp.Location = New System.Drawing.Point(4, 25)
        Me.資料庫權限_tp.Name = "資料庫權限_tp"
        Me.資料庫權限_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.資料庫權限_tp.Size = New System.Drawing.Size(1552, 241)
        Me.資料庫權限_tp.TabIndex = 46
        Me.資料庫權限_tp.Text = "資料庫權限"
        Me.資料庫權限_tp.UseVisualStyleBackColor = True
        '
        '人事管理_tp
        '
        Me.人事管理_tp.Controls.Add(Me.CheckBox115)
        Me.人事管理_tp.Controls.Add(Me.CheckBox117)
        Me.人事管理_tp.Controls.Add(Me.CheckBox118)
        Me.人事管理_tp.Controls.Add(Me.CheckBox119)
        Me.人事管理_tp.Controls.Add(Me.CheckBox120)
        Me.人事管理_tp.Controls.Add(Me.CheckBox121)
        Me.人事管理_tp.Controls.Add(Me.CheckBox122)
        Me.人事管理_tp.Location = New System.Drawing.Point(4, 25)
        Me.人事管理_tp.Name = "人事管理_tp"
        Me.人事管理_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.人事管理_tp.Size = New System.Drawing.Size(1552, 241)
        Me.人事管理_tp.TabIndex = 47
        Me.人事管理_tp.Text = "人事管理"
        Me.人事管理_tp.UseVisualStyleBackColor = True
        '
        '採購管理_tp
        '
        Me.採購管理_tp.Controls.Add(Me.CheckBox83)
        Me.採購管理_tp.Location = New System.Drawing.Point(4, 25)
        Me.採購管理_tp.Name = "採購管理_tp"
        Me.採購管理_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.採購管理_tp.Size = New System.Drawing.Size(1552, 241)
        Me.採購管理_tp.TabIndex = 48
        Me.採購管理_tp.Text = "採購管理"
        Me.採購管理_tp.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 49
        Me.CheckBox1.Text = "CC01"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(200, 10)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 50
        Me.CheckBox2.Text = "CC02"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(390, 10)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 51
        Me.CheckBox3.Text = "CC03"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(580, 10)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 52
        Me.CheckBox4.Text = "CC04"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 53
        Me.CheckBox5.Text = "CC05"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 54
        Me.CheckBox6.Text = "CC06"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 55
        Me.CheckBox7.Text = "CC07"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(200, 10)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 56
        Me.CheckBox8.Text = "CC08"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(390, 10)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabIndex = 57
        Me.CheckBox9.Text = "CC09"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(770, 10)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.TabIndex = 58
        Me.CheckBox10.Text = "CC10"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(200, 10)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.TabIndex = 59
        Me.CheckBox11.Text = "CC11"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(390, 10)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.TabIndex = 60
        Me.CheckBox12.Text = "CC12"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(580, 10)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.TabIndex = 61
        Me.CheckBox13.Text = "CC13"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(770, 10)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.TabIndex = 62
        Me.CheckBox14.Text = "CC14"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(580, 10)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.TabIndex = 63
        Me.CheckBox15.Text = "CC15"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(770, 10)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.TabIndex = 64
        Me.CheckBox16.Text = "CC16"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(960, 10)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.TabIndex = 65
        Me.CheckBox17.Text = "CC17"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Location = New System.Drawing.Point(1150, 10)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.TabIndex = 66
        Me.CheckBox18.Text = "CC18"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Location = New System.Drawing.Point(960, 10)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.TabIndex = 67
        Me.CheckBox19.Text = "CC19"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Location = New System.Drawing.Point(960, 10)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.TabIndex = 68
        Me.CheckBox20.Text = "CC20"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Location = New System.Drawing.Point(1150, 10)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.TabIndex = 69
        Me.CheckBox21.Text = "CC21"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Location = New System.Drawing.Point(1340, 10)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.TabIndex = 70
        Me.CheckBox22.Text = "CC22"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Location = New System.Drawing.Point(10, 38)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.TabIndex = 71
        Me.CheckBox23.Text = "CC23"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(200, 38)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.TabIndex = 72
        Me.CheckBox24.Text = "CC24"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.AutoSize = True
        Me.CheckBox25.Location = New System.Drawing.Point(1150, 10)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.TabIndex = 73
        Me.CheckBox25.Text = "CC25"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.AutoSize = True
        Me.CheckBox26.Location = New System.Drawing.Point(1340, 10)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.TabIndex = 74
        Me.CheckBox26.Text = "CC26"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.AutoSize = True
        Me.CheckBox27.Location = New System.Drawing.Point(10, 38)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.TabIndex = 75
        Me.CheckBox27.Text = "CC27"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.AutoSize = True
        Me.CheckBox28.Location = New System.Drawing.Point(200, 38)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.TabIndex = 76
        Me.CheckBox28.Text = "CC28"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.AutoSize = True
        Me.CheckBox29.Location = New System.Drawing.Point(390, 38)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.TabIndex = 77
        Me.CheckBox29.Text = "CC29"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.AutoSize = True
        Me.CheckBox30.Location = New System.Drawing.Point(580, 38)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.TabIndex = 78
        Me.CheckBox30.Text = "CC30"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.AutoSize = True
        Me.CheckBox31.Location = New System.Drawing.Point(770, 38)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.TabIndex = 79
        Me.CheckBox31.Text = "CC31"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox32
        '
        Me.CheckBox32.AutoSize = True
        Me.CheckBox32.Location = New System.Drawing.Point(390, 38)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.TabIndex = 80
        Me.CheckBox32.Text = "CC32"
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'CheckBox33
        '
        Me.CheckBox33.AutoSize = True
        Me.CheckBox33.Location = New System.Drawing.Point(960, 38)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.TabIndex = 81
        Me.CheckBox33.Text = "CC33"
        Me.CheckBox33.UseVisualStyleBackColor = True
        '
        'CheckBox34
        '
        Me.CheckBox34.AutoSize = True
        Me.CheckBox34.Location = New System.Drawing.Point(1150, 38)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.TabIndex = 82
        Me.CheckBox34.Text = "CC34"
        Me.CheckBox34.UseVisualStyleBackColor = True
        '
        'CheckBox35
        '
        Me.CheckBox35.AutoSize = True
        Me.CheckBox35.Location = New System.Drawing.Point(1340, 38)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.TabIndex = 83
        Me.CheckBox35.Text = "CC35"
        Me.CheckBox35.UseVisualStyleBackColor = True
        '
        'CheckBox36
        '
        Me.CheckBox36.AutoSize = True
        Me.CheckBox36.Location = New System.Drawing.Point(10, 66)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.TabIndex = 84
        Me.CheckBox36.Text = "CC36"
        Me.CheckBox36.UseVisualStyleBackColor = True
        '
        'CheckBox37
        '
        Me.CheckBox37.AutoSize = True
        Me.CheckBox37.Location = New System.Drawing.Point(200, 66)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.TabIndex = 85
        Me.CheckBox37.Text = "CC37"
        Me.CheckBox37.UseVisualStyleBackColor = True
        '
        'CheckBox38
        '
        Me.CheckBox38.AutoSize = True
        Me.CheckBox38.Location = New System.Drawing.Point(390, 66)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.TabIndex = 86
        Me.CheckBox38.Text = "CC38"
        Me.CheckBox38.UseVisualStyleBackColor = True
        '
        'CheckBox39
        '
        Me.CheckBox39.AutoSize = True
        Me.CheckBox39.Location = New System.Drawing.Point(580, 66)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.TabIndex = 87
        Me.CheckBox39.Text = "CC39"
        Me.CheckBox39.UseVisualStyleBackColor = True
        '
        'CheckBox40
        '
        Me.CheckBox40.AutoSize = True
        Me.CheckBox40.Location = New System.Drawing.Point(580, 38)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.TabIndex = 88
        Me.CheckBox40.Text = "CC40"
        Me.CheckBox40.UseVisualStyleBackColor = True
        '
        'CheckBox41
        '
        Me.CheckBox41.AutoSize = True
        Me.CheckBox41.Location = New System.Drawing.Point(1340, 10)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.TabIndex = 89
        Me.CheckBox41.Text = "CC41"
        Me.CheckBox41.UseVisualStyleBackColor = True
        '
        'CheckBox42
        '
        Me.CheckBox42.AutoSize = True
        Me.CheckBox42.Location = New System.Drawing.Point(770, 66)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.TabIndex = 90
        Me.CheckBox42.Text = "CC42"
        Me.CheckBox42.UseVisualStyleBackColor = True
        '
        'CheckBox43
        '
        Me.CheckBox43.AutoSize = True
        Me.CheckBox43.Location = New System.Drawing.Point(10, 38)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.TabIndex = 91
        Me.CheckBox43.Text = "CC43"
        Me.CheckBox43.UseVisualStyleBackColor = True
        '
        'CheckBox44
        '
        Me.CheckBox44.AutoSize = True
        Me.CheckBox44.Location = New System.Drawing.Point(200, 38)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.TabIndex = 92
        Me.CheckBox44.Text = "CC44"
        Me.CheckBox44.UseVisualStyleBackColor = True
        '
        'CheckBox45
        '
        Me.CheckBox45.AutoSize = True
        Me.CheckBox45.Location = New System.Drawing.Point(390, 38)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.TabIndex = 93
        Me.CheckBox45.Text = "CC45 密碼期限"
        Me.CheckBox45.UseVisualStyleBackColor = True
        '
        'CheckBox46
        '
        Me.CheckBox46.AutoSize = True
        Me.CheckBox46.Location = New System.Drawing.Point(770, 38)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.TabIndex = 94
        Me.CheckBox46.Text = "CC46"
        Me.CheckBox46.UseVisualStyleBackColor = True
        '
        'CheckBox47
        '
        Me.CheckBox47.AutoSize = True
        Me.CheckBox47.Location = New System.Drawing.Point(960, 38)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.TabIndex = 95
        Me.CheckBox47.Text = "CC47"
        Me.CheckBox47.UseVisualStyleBackColor = True
        '
        'CheckBox48
        '
        Me.CheckBox48.AutoSize = True
        Me.CheckBox48.Location = New System.Drawing.Point(1150, 38)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.TabIndex = 96
        Me.CheckBox48.Text = "CC48"
        Me.CheckBox48.UseVisualStyleBackColor = True
        '
        'CheckBox49
        '
        Me.CheckBox49.AutoSize = True
        Me.CheckBox49.Location = New System.Drawing.Point(1340, 38)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.TabIndex = 97
        Me.CheckBox49.Text = "CC49"
        Me.CheckBox49.UseVisualStyleBackColor = True
        '
        'CheckBox50
        '
        Me.CheckBox50.AutoSize = True
        Me.CheckBox50.Location = New System.Drawing.Point(10, 66)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.TabIndex = 98
        Me.CheckBox50.Text = "CC50"
        Me.CheckBox50.UseVisualStyleBackColor = True
        '
        'CheckBox51
        '
        Me.CheckBox51.AutoSize = True
        Me.CheckBox51.Location = New System.Drawing.Point(960, 66)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.TabIndex = 99
        Me.CheckBox51.Text = "CC51"
        Me.CheckBox51.UseVisualStyleBackColor = True
        '
        'CheckBox52
        '
        Me.CheckBox52.AutoSize = True
        Me.CheckBox52.Location = New System.Drawing.Point(200, 10)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.TabIndex = 100
        Me.CheckBox52.Text = "CC52"
        Me.CheckBox52.UseVisualStyleBackColor = True
        '
        'CheckBox53
        '
        Me.CheckBox53.AutoSize = True
        Me.CheckBox53.Location = New System.Drawing.Point(200, 66)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.TabIndex = 101
        Me.CheckBox53.Text = "CC53"
        Me.CheckBox53.UseVisualStyleBackColor = True
        '
        'CheckBox54
        '
        Me.CheckBox54.AutoSize = True
        Me.CheckBox54.Location = New System.Drawing.Point(390, 66)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.TabIndex = 102
        Me.CheckBox54.Text = "CC54"
        Me.CheckBox54.UseVisualStyleBackColor = True
        '
        'CheckBox55
        '
        Me.CheckBox55.AutoSize = True
        Me.CheckBox55.Location = New System.Drawing.Point(580, 66)
        Me.CheckBox55.Name = "CheckBox55"
        Me.CheckBox55.TabIndex = 103
        Me.CheckBox55.Text = "CC55"
        Me.CheckBox55.UseVisualStyleBackColor = True
        '
        'CheckBox56
        '
        Me.CheckBox56.AutoSize = True
        Me.CheckBox56.Location = New System.Drawing.Point(770, 66)
        Me.CheckBox56.Name = "CheckBox56"
        Me.CheckBox56.TabIndex = 104
        Me.CheckBox56.Text = "CC56"
        Me.CheckBox56.UseVisualStyleBackColor = True
        '
        'CheckBox57
        '
        Me.CheckBox57.AutoSize = True
        Me.CheckBox57.Location = New System.Drawing.Point(960, 66)
        Me.CheckBox57.Name = "CheckBox57"
        Me.CheckBox57.TabIndex = 105
        Me.CheckBox57.Text = "CC57"
        Me.CheckBox57.UseVisualStyleBackColor = True
        '
        'CheckBox58
        '
        Me.CheckBox58.AutoSize = True
        Me.CheckBox58.Location = New System.Drawing.Point(1150, 66)
        Me.CheckBox58.Name = "CheckBox58"
        Me.CheckBox58.TabIndex = 106
        Me.CheckBox58.Text = "CC58"
        Me.CheckBox58.UseVisualStyleBackColor = True
        '
        'CheckBox59
        '
        Me.CheckBox59.AutoSize = True
        Me.CheckBox59.Location = New System.Drawing.Point(1340, 66)
        Me.CheckBox59.Name = "CheckBox59"
        Me.CheckBox59.TabIndex = 107
        Me.CheckBox59.Text = "CC59"
        Me.CheckBox59.UseVisualStyleBackColor = True
        '
        'CheckBox60
        '
        Me.CheckBox60.AutoSize = True
        Me.CheckBox60.Location = New System.Drawing.Point(390, 10)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.TabIndex = 108
        Me.CheckBox60.Text = "CC60"
        Me.CheckBox60.UseVisualStyleBackColor = True
        '
        'CheckBox61
        '
        Me.CheckBox61.AutoSize = True
        Me.CheckBox61.Location = New System.Drawing.Point(580, 10)
        Me.CheckBox61.Name = "CheckBox61"
        Me.CheckBox61.TabIndex = 109
        Me.CheckBox61.Text = "CC61"
        Me.CheckBox61.UseVisualStyleBackColor = True
        '
        'CheckBox62
        '
        Me.CheckBox62.AutoSize = True
        Me.CheckBox62.Location = New System.Drawing.Point(770, 10)
        Me.CheckBox62.Name = "CheckBox62"
        Me.CheckBox62.TabIndex = 110
        Me.CheckBox62.Text = "CC62"
        Me.CheckBox62.UseVisualStyleBackColor = True
        '
        'CheckBox63
        '
        Me.CheckBox63.AutoSize = True
        Me.CheckBox63.Location = New System.Drawing.Point(1240, 14)
        Me.CheckBox63.Name = "CheckBox63"
        Me.CheckBox63.TabIndex = 111
        Me.CheckBox63.Text = "離職"
        Me.CheckBox63.UseVisualStyleBackColor = True
        '
        'CheckBox64
        '
        Me.CheckBox64.AutoSize = True
        Me.CheckBox64.Location = New System.Drawing.Point(10, 94)
        Me.CheckBox64.Name = "CheckBox64"
        Me.CheckBox64.TabIndex = 112
        Me.CheckBox64.Text = "CC64"
        Me.CheckBox64.UseVisualStyleBackColor = True
        '
        'CheckBox65
        '
        Me.CheckBox65.AutoSize = True
        Me.CheckBox65.Location = New System.Drawing.Point(200, 94)
        Me.CheckBox65.Name = "CheckBox65"
        Me.CheckBox65.TabIndex = 113
        Me.CheckBox65.Text = "CC65"
        Me.CheckBox65.UseVisualStyleBackColor = True
        '
        'CheckBox66
        '
        Me.CheckBox66.AutoSize = True
        Me.CheckBox66.Location = New System.Drawing.Point(390, 94)
        Me.CheckBox66.Name = "CheckBox66"
        Me.CheckBox66.TabIndex = 114
        Me.CheckBox66.Text = "CC66"
        Me.CheckBox66.UseVisualStyleBackColor = True
        '
        'CheckBox67
        '
        Me.CheckBox67.AutoSize = True
        Me.CheckBox67.Location = New System.Drawing.Point(580, 94)
        Me.CheckBox67.Name = "CheckBox67"
        Me.CheckBox67.TabIndex = 115
        Me.CheckBox67.Text = "CC67"
        Me.CheckBox67.UseVisualStyleBackColor = True
        '
        'CheckBox68
        '
        Me.CheckBox68.AutoSize = True
        Me.CheckBox68.Location = New System.Drawing.Point(770, 94)
        Me.CheckBox68.Name = "CheckBox68"
        Me.CheckBox68.TabIndex = 116
        Me.CheckBox68.Text = "CC68"
        Me.CheckBox68.UseVisualStyleBackColor = True
        '
        'CheckBox69
        '
        Me.CheckBox69.AutoSize = True
        Me.CheckBox69.Location = New System.Drawing.Point(960, 94)
        Me.CheckBox69.Name = "CheckBox69"
        Me.CheckBox69.TabIndex = 117
        Me.CheckBox69.Text = "CC69"
        Me.CheckBox69.UseVisualStyleBackColor = True
        '
        'CheckBox70
        '
        Me.CheckBox70.AutoSize = True
        Me.CheckBox70.Location = New System.Drawing.Point(1150, 94)
        Me.CheckBox70.Name = "CheckBox70"
        Me.CheckBox70.TabIndex = 118
        Me.CheckBox70.Text = "CC70"
        Me.CheckBox70.UseVisualStyleBackColor = True
        '
        'CheckBox71
        '
        Me.CheckBox71.AutoSize = True
        Me.CheckBox71.Location = New System.Drawing.Point(1340, 94)
        Me.CheckBox71.Name = "CheckBox71"
        Me.CheckBox71.TabIndex = 119
        Me.CheckBox71.Text = "CC71"
        Me.CheckBox71.UseVisualStyleBackColor = True
        '
        'CheckBox72
        '
        Me.CheckBox72.AutoSize = True
        Me.CheckBox72.Location = New System.Drawing.Point(1150, 66)
        Me.CheckBox72.Name = "CheckBox72"
        Me.CheckBox72.TabIndex = 120
        Me.CheckBox72.Text = "CC72"
        Me.CheckBox72.UseVisualStyleBackColor = True
        '
        'CheckBox73
        '
        Me.CheckBox73.AutoSize = True
        Me.CheckBox73.Location = New System.Drawing.Point(1340, 66)
        Me.CheckBox73.Name = "CheckBox73"
        Me.CheckBox73.TabIndex = 121
        Me.CheckBox73.Text = "CC73"
        Me.CheckBox73.UseVisualStyleBackColor = True
        '
        'CheckBox74
        '
        Me.CheckBox74.AutoSize = True
        Me.CheckBox74.Location = New System.Drawing.Point(10, 94)
        Me.CheckBox74.Name = "CheckBox74"
        Me.CheckBox74.TabIndex = 122
        Me.CheckBox74.Text = "CC74"
        Me.CheckBox74.UseVisualStyleBackColor = True
        '
        'CheckBox75
        '
        Me.CheckBox75.AutoSize = True
        Me.CheckBox75.Location = New System.Drawing.Point(200, 94)
        Me.CheckBox75.Name = "CheckBox75"
        Me.CheckBox75.TabIndex = 123
        Me.CheckBox75.Text = "CC75"
        Me.CheckBox75.UseVisualStyleBackColor = True
        '
        'CheckBox76
        '
        Me.CheckBox76.AutoSize = True
        Me.CheckBox76.Location = New System.Drawing.Point(10, 122)
        Me.CheckBox76.Name = "CheckBox76"
        Me.CheckBox76.TabIndex = 124
        Me.CheckBox76.Text = "CC76"
        Me.CheckBox76.UseVisualStyleBackColor = True
        '
        'CheckBox77
        '
        Me.CheckBox77.AutoSize = True
        Me.CheckBox77.Location = New System.Drawing.Point(200, 122)
        Me.CheckBox77.Name = "CheckBox77"
        Me.CheckBox77.TabIndex = 125
        Me.CheckBox77.Text = "CC77"
        Me.CheckBox77.UseVisualStyleBackColor = True
        '
        'CheckBox78
        '
        Me.CheckBox78.AutoSize = True
        Me.CheckBox78.Location = New System.Drawing.Point(390, 122)
        Me.CheckBox78.Name = "CheckBox78"
        Me.CheckBox78.TabIndex = 126
        Me.CheckBox78.Text = "CC78"
        Me.CheckBox78.UseVisualStyleBackColor = True
        '
        'CheckBox79
        '
        Me.CheckBox79.AutoSize = True
        Me.CheckBox79.Location = New System.Drawing.Point(580, 122)
        Me.CheckBox79.Name = "CheckBox79"
        Me.CheckBox79.TabIndex = 127
        Me.CheckBox79.Text = "CC79"
        Me.CheckBox79.UseVisualStyleBackColor = True
        '
        'CheckBox80
        '
        Me.CheckBox80.AutoSize = True
        Me.CheckBox80.Location = New System.Drawing.Point(770, 122)
        Me.CheckBox80.Name = "CheckBox80"
        Me.CheckBox80.TabIndex = 128
        Me.CheckBox80.Text = "CC80"
        Me.CheckBox80.UseVisualStyleBackColor = True
        '
        'CheckBox81
        '
        Me.CheckBox81.AutoSize = True
        Me.CheckBox81.Location = New System.Drawing.Point(960, 122)
        Me.CheckBox81.Name = "CheckBox81"
        Me.CheckBox81.TabIndex = 129
        Me.CheckBox81.Text = "CC81"
        Me.CheckBox81.UseVisualStyleBackColor = True
        '
        'CheckBox82
        '
        Me.CheckBox82.AutoSize = True
        Me.CheckBox82.Location = New System.Drawing.Point(1150, 122)
        Me.CheckBox82.Name = "CheckBox82"
        Me.CheckBox82.TabIndex = 130
        Me.CheckBox82.Text = "CC82"
        Me.CheckBox82.UseVisualStyleBackColor = True
        '
        'CheckBox83
        '
        Me.CheckBox83.AutoSize = True
        Me.CheckBox83.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox83.Name = "CheckBox83"
        Me.CheckBox83.TabIndex = 131
        Me.CheckBox83.Text = "CC83"
        Me.CheckBox83.UseVisualStyleBackColor = True
        '
        'CheckBox84
        '
        Me.CheckBox84.AutoSize = True
        Me.CheckBox84.Location = New System.Drawing.Point(580, 38)
        Me.CheckBox84.Name = "CheckBox84"
        Me.CheckBox84.TabIndex = 132
        Me.CheckBox84.Text = "CC84"
        Me.CheckBox84.UseVisualStyleBackColor = True
        '
        'CheckBox85
        '
        Me.CheckBox85.AutoSize = True
        Me.CheckBox85.Location = New System.Drawing.Point(1340, 122)
        Me.CheckBox85.Name = "CheckBox85"
        Me.CheckBox85.TabIndex = 133
        Me.CheckBox85.Text = "CC85"
        Me.CheckBox85.UseVisualStyleBackColor = True
        '
        'CheckBox86
        '
        Me.CheckBox86.AutoSize = True
        Me.CheckBox86.Location = New System.Drawing.Point(10, 150)
        Me.CheckBox86.Name = "CheckBox86"
        Me.CheckBox86.TabIndex = 134
        Me.CheckBox86.Text = "CC86"
        Me.CheckBox86.UseVisualStyleBackColor = True
        '
        'CheckBox87
        '
        Me.CheckBox87.AutoSize = True
        Me.CheckBox87.Location = New System.Drawing.Point(770, 38)
        Me.CheckBox87.Name = "CheckBox87"
        Me.CheckBox87.TabIndex = 135
        Me.CheckBox87.Text = "CC87"
        Me.CheckBox87.UseVisualStyleBackColor = True
        '
        'CheckBox88
        '
        Me.CheckBox88.AutoSize = True
        Me.CheckBox88.Location = New System.Drawing.Point(960, 38)
        Me.CheckBox88.Name = "CheckBox88"
        Me.CheckBox88.TabIndex = 136
        Me.CheckBox88.Text = "CC88"
        Me.CheckBox88.UseVisualStyleBackColor = True
        '
        'CheckBox89
        '
        Me.CheckBox89.AutoSize = True
        Me.CheckBox89.Location = New System.Drawing.Point(200, 150)
        Me.CheckBox89.Name = "CheckBox89"
        Me.CheckBox89.TabIndex = 137
        Me.CheckBox89.Text = "CC89"
        Me.CheckBox89.UseVisualStyleBackColor = True
        '
        'CheckBox90
        '
        Me.CheckBox90.AutoSize = True
        Me.CheckBox90.Location = New System.Drawing.Point(390, 150)
        Me.CheckBox90.Name = "CheckBox90"
        Me.CheckBox90.TabIndex = 138
        Me.CheckBox90.Text = "CC90"
        Me.CheckBox90.UseVisualStyleBackColor = True
        '
        'CheckBox91
        '
        Me.CheckBox91.AutoSize = True
        Me.CheckBox91.Location = New System.Drawing.Point(580, 150)
        Me.CheckBox91.Name = "CheckBox91"
        Me.CheckBox91.TabIndex = 139
        Me.CheckBox91.Text = "CC91"
        Me.CheckBox91.UseVisualStyleBackColor = True
        '
        'CheckBox92
        '
        Me.CheckBox92.AutoSize = True
        Me.CheckBox92.Location = New System.Drawing.Point(770, 150)
        Me.CheckBox92.Name = "CheckBox92"
        Me.CheckBox92.TabIndex = 140
        Me.CheckBox92.Text = "CC92"
        Me.CheckBox92.UseVisualStyleBackColor = True
        '
        'CheckBox93
        '
        Me.CheckBox93.AutoSize = True
        Me.CheckBox93.Location = New System.Drawing.Point(960, 150)
        Me.CheckBox93.Name = "CheckBox93"
        Me.CheckBox93.TabIndex = 141
        Me.CheckBox93.Text = "CC93"
        Me.CheckBox93.UseVisualStyleBackColor = True
        '
        'CheckBox94
        '
        Me.CheckBox94.AutoSize = True
        Me.CheckBox94.Location = New System.Drawing.Point(1150, 150)
        Me.CheckBox94.Name = "CheckBox94"
        Me.CheckBox94.TabIndex = 142
        Me.CheckBox94.Text = "CC94"
        Me.CheckBox94.UseVisualStyleBackColor = True
        '
        'CheckBox95
        '
        Me.CheckBox95.AutoSize = True
        Me.CheckBox95.Location = New System.Drawing.Point(1340, 150)
        Me.CheckBox95.Name = "CheckBox95"
        Me.CheckBox95.TabIndex = 143
        Me.CheckBox95.Text = "CC95"
        Me.CheckBox95.UseVisualStyleBackColor = True
        '
        'CheckBox96
        '
        Me.CheckBox96.AutoSize = True
        Me.CheckBox96.Location = New System.Drawing.Point(10, 178)
        Me.CheckBox96.Name = "CheckBox96"
        Me.CheckBox96.TabIndex = 144
        Me.CheckBox96.Text = "CC96"
        Me.CheckBox96.UseVisualStyleBackColor = True
        '
        'CheckBox97
        '
        Me.CheckBox97.AutoSize = True
        Me.CheckBox97.Location = New System.Drawing.Point(200, 178)
        Me.CheckBox97.Name = "CheckBox97"
        Me.CheckBox97.TabIndex = 145
        Me.CheckBox97.Text = "CC97"
        Me.CheckBox97.UseVisualStyleBackColor = True
        '
        'CheckBox98
        '
        Me.CheckBox98.AutoSize = True
        Me.CheckBox98.Location = New System.Drawing.Point(960, 10)
        Me.CheckBox98.Name = "CheckBox98"
        Me.CheckBox98.TabIndex = 146
        Me.CheckBox98.Text = "CC98"
        Me.CheckBox98.UseVisualStyleBackColor = True
        '
        'CheckBox99
        '
        Me.CheckBox99.AutoSize = True
        Me.CheckBox99.Location = New System.Drawing.Point(1150, 10)
        Me.CheckBox99.Name = "CheckBox99"
        Me.CheckBox99.TabIndex = 147
        Me.CheckBox99.Text = "CC99"
        Me.CheckBox99.UseVisualStyleBackColor = True
        '
        'CheckBox100
        '
        Me.CheckBox100.AutoSize = True
        Me.CheckBox100.Location = New System.Drawing.Point(390, 178)
        Me.CheckBox100.Name = "CheckBox100"
        Me.CheckBox100.TabIndex = 148
        Me.CheckBox100.Text = "CC100"
        Me.CheckBox100.UseVisualStyleBackColor = True
        '
        'CheckBox101
        '
        Me.CheckBox101.AutoSize = True
        Me.CheckBox101.Location = New System.Drawing.Point(1340, 10)
        Me.CheckBox101.Name = "CheckBox101"
        Me.CheckBox101.TabIndex = 149
        Me.CheckBox101.Text = "CC101"
        Me.CheckBox101.UseVisualStyleBackColor = True
        '
        'CheckBox102
        '
        Me.CheckBox102.AutoSize = True
        Me.CheckBox102.Location = New System.Drawing.Point(10, 38)
        Me.CheckBox102.Name = "CheckBox102"
        Me.CheckBox102.TabIndex = 150
        Me.CheckBox102.Text = "CC102"
        Me.CheckBox102.UseVisualStyleBackColor = True
        '
        'CheckBox103
        '
        Me.CheckBox103.AutoSize = True
        Me.CheckBox103.Location = New System.Drawing.Point(200, 38)
        Me.CheckBox103.Name = "CheckBox103"
        Me.CheckBox103.TabIndex = 151
        Me.CheckBox103.Text = "CC103"
        Me.CheckBox103.UseVisualStyleBackColor = True
        '
        'CheckBox104
        '
        Me.CheckBox104.AutoSize = True
        Me.CheckBox104.Location = New System.Drawing.Point(580, 178)
        Me.CheckBox104.Name = "CheckBox104"
        Me.CheckBox104.TabIndex = 152
        Me.CheckBox104.Text = "CC104"
        Me.CheckBox104.UseVisualStyleBackColor = True
        '
        'CheckBox105
        '
        Me.CheckBox105.AutoSize = True
        Me.CheckBox105.Location = New System.Drawing.Point(770, 178)
        Me.CheckBox105.Name = "CheckBox105"
        Me.CheckBox105.TabIndex = 153
        Me.CheckBox105.Text = "CC105"
        Me.CheckBox105.UseVisualStyleBackColor = True
        '
        'CheckBox106
        '
        Me.CheckBox106.AutoSize = True
        Me.CheckBox106.Location = New System.Drawing.Point(960, 178)
        Me.CheckBox106.Name = "CheckBox106"
        Me.CheckBox106.TabIndex = 154
        Me.CheckBox106.Text = "CC106"
        Me.CheckBox106.UseVisualStyleBackColor = True
        '
        'CheckBox107
        '
        Me.CheckBox107.AutoSize = True
        Me.CheckBox107.Location = New System.Drawing.Point(390, 38)
        Me.CheckBox107.Name = "CheckBox107"
        Me.CheckBox107.TabIndex = 155
        Me.CheckBox107.Text = "CC107"
        Me.CheckBox107.UseVisualStyleBackColor = True
        '
        'CheckBox108
        '
        Me.CheckBox108.AutoSize = True
        Me.CheckBox108.Location = New System.Drawing.Point(1150, 178)
        Me.CheckBox108.Name = "CheckBox108"
        Me.CheckBox108.TabIndex = 156
        Me.CheckBox108.Text = "CC108"
        Me.CheckBox108.UseVisualStyleBackColor = True
        '
        'CheckBox109
        '
        Me.CheckBox109.AutoSize = True
        Me.CheckBox109.Location = New System.Drawing.Point(1340, 178)
        Me.CheckBox109.Name = "CheckBox109"
        Me.CheckBox109.TabIndex = 157
        Me.CheckBox109.Text = "CC109"
        Me.CheckBox109.UseVisualStyleBackColor = True
        '
        'CheckBox110
        '
        Me.CheckBox110.AutoSize = True
        Me.CheckBox110.Location = New System.Drawing.Point(10, 206)
        Me.CheckBox110.Name = "CheckBox110"
        Me.CheckBox110.TabIndex = 158
        Me.CheckBox110.Text = "CC110"
        Me.CheckBox110.UseVisualStyleBackColor = True
        '
        'CheckBox111
        '
        Me.CheckBox111.AutoSize = True
        Me.CheckBox111.Location = New System.Drawing.Point(200, 206)
        Me.CheckBox111.Name = "CheckBox111"
        Me.CheckBox111.TabIndex = 159
        Me.CheckBox111.Text = "CC111"
        Me.CheckBox111.UseVisualStyleBackColor = True
        '
        'CheckBox112
        '
        Me.CheckBox112.AutoSize = True
        Me.CheckBox112.Location = New System.Drawing.Point(390, 206)
        Me.CheckBox112.Name = "CheckBox112"
        Me.CheckBox112.TabIndex = 160
        Me.CheckBox112.Text = "CC112"
        Me.CheckBox112.UseVisualStyleBackColor = True
        '
        'CheckBox113
        '
        Me.CheckBox113.AutoSize = True
        Me.CheckBox113.Location = New System.Drawing.Point(580, 206)
        Me.CheckBox113.Name = "CheckBox113"
        Me.CheckBox113.TabIndex = 161
        Me.CheckBox113.Text = "CC113"
        Me.CheckBox113.UseVisualStyleBackColor = True
        '
        'CheckBox114
        '
        Me.CheckBox114.AutoSize = True
        Me.CheckBox114.Location = New System.Drawing.Point(580, 38)
        Me.CheckBox114.Name = "CheckBox114"
        Me.CheckBox114.TabIndex = 162
        Me.CheckBox114.Text = "CC114"
        Me.CheckBox114.UseVisualStyleBackColor = True
        '
        'CheckBox115
        '
        Me.CheckBox115.AutoSize = True
        Me.CheckBox115.Location = New System.Drawing.Point(10, 10)
        Me.CheckBox115.Name = "CheckBox115"
        Me.CheckBox115.TabIndex = 163
        Me.CheckBox115.Text = "CC115"
        Me.CheckBox115.UseVisualStyleBackColor = True
        '
        'CheckBox116
        '
        Me.CheckBox116.AutoSize = True
        Me.CheckBox116.Location = New System.Drawing.Point(770, 38)
        Me.CheckBox116.Name = "CheckBox116"
        Me.CheckBox116.TabIndex = 164
        Me.CheckBox116.Text = "CC116"
        Me.CheckBox116.UseVisualStyleBackColor = True
        '
        'CheckBox117
        '
        Me.CheckBox117.AutoSize = True
        Me.CheckBox117.Location = New System.Drawing.Point(200, 10)
        Me.CheckBox117.Name = "CheckBox117"
        Me.CheckBox117.TabIndex = 165
        Me.CheckBox117.Text = "CC117"
        Me.CheckBox117.UseVisualStyleBackColor = True
        '
        'CheckBox118
        '
        Me.CheckBox118.AutoSize = True
        Me.CheckBox118.Location = New System.Drawing.Point(390, 10)
        Me.CheckBox118.Name = "CheckBox118"
        Me.CheckBox118.TabIndex = 166
        Me.CheckBox118.Text = "CC118"
        Me.CheckBox118.UseVisualStyleBackColor = True
        '
        'CheckBox119
        '
        Me.CheckBox119.AutoSize = True
        Me.CheckBox119.Location = New System.Drawing.Point(580, 10)
        Me.CheckBox119.Name = "CheckBox119"
        Me.CheckBox119.TabIndex = 167
        Me.CheckBox119.Text = "CC119"
        Me.CheckBox119.UseVisualStyleBackColor = True
        '
        'CheckBox120
        '
        Me.CheckBox120.AutoSize = True
        Me.CheckBox120.Location = New System.Drawing.Point(770, 10)
        Me.CheckBox120.Name = "CheckBox120"
        Me.CheckBox120.TabIndex = 168
        Me.CheckBox120.Text = "CC120"
        Me.CheckBox120.UseVisualStyleBackColor = True
        '
        'CheckBox121
        '
        Me.CheckBox121.AutoSize = True
        Me.CheckBox121.Location = New System.Drawing.Point(960, 10)
        Me.CheckBox121.Name = "CheckBox121"
        Me.CheckBox121.TabIndex = 169
        Me.CheckBox121.Text = "CC121"
        Me.CheckBox121.UseVisualStyleBackColor = True
        '
        'CheckBox122
        '
        Me.CheckBox122.AutoSize = True
        Me.CheckBox122.Location = New System.Drawing.Point(1150, 10)
        Me.CheckBox122.Name = "CheckBox122"
        Me.CheckBox122.TabIndex = 170
        Me.CheckBox122.Text = "CC122"
        Me.CheckBox122.UseVisualStyleBackColor = True
        '
        'CheckBox123
        '
        Me.CheckBox123.AutoSize = True
        Me.CheckBox123.Location = New System.Drawing.Point(960, 38)
        Me.CheckBox123.Name = "CheckBox123"
        Me.CheckBox123.TabIndex = 171
        Me.CheckBox123.Text = "CC123"
        Me.CheckBox123.UseVisualStyleBackColor = True
        '
        'CheckBox124
        '
        Me.CheckBox124.AutoSize = True
        Me.CheckBox124.Location = New System.Drawing.Point(1150, 38)
        Me.CheckBox124.Name = "CheckBox124"
        Me.CheckBox124.TabIndex = 172
        Me.CheckBox124.Text = "CC124"
        Me.CheckBox124.UseVisualStyleBackColor = True
        '
        'CheckBox125
        '
        Me.CheckBox125.AutoSize = True
        Me.CheckBox125.Location = New System.Drawing.Point(1340, 38)
        Me.CheckBox125.Name = "CheckBox125"
        Me.CheckBox125.TabIndex = 173
        Me.CheckBox125.Text = "CC125"
        Me.CheckBox125.UseVisualStyleBackColor = True
        '
        'CheckBox126
        '
        Me.CheckBox126.AutoSize = True
        Me.CheckBox126.Location = New System.Drawing.Point(10, 66)
        Me.CheckBox126.Name = "CheckBox126"
        Me.CheckBox126.TabIndex = 174
        Me.CheckBox126.Text = "CC126"
        Me.CheckBox126.UseVisualStyleBackColor = True
        '
        'CheckBox127
        '
        Me.CheckBox127.AutoSize = True
        Me.CheckBox127.Location = New System.Drawing.Point(200, 66)
        Me.CheckBox127.Name = "CheckBox127"
        Me.CheckBox127.TabIndex = 175
        Me.CheckBox127.Text = "CC127"
        Me.CheckBox127.UseVisualStyleBackColor = True
        '
        'CheckBox128
        '
        Me.CheckBox128.AutoSize = True
        Me.CheckBox128.Location = New System.Drawing.Point(390, 66)
        Me.CheckBox128.Name = "CheckBox128"
        Me.CheckBox128.TabIndex = 176
        Me.CheckBox128.Text = "CC128"
        Me.CheckBox128.UseVisualStyleBackColor = True
        '
        '清單1_dgv
        '
        Me.清單1_dgv.AllowUserToAddRows = False
        Me.清單1_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.清單1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.清單1_dgv.BackgroundColor = System.Drawing.Color.White
        Me.清單1_dgv.Location = New System.Drawing.Point(12, 440)
        Me.清單1_dgv.Name = "清單1_dgv"
        Me.清單1_dgv.ReadOnly = True
        Me.清單1_dgv.RowHeadersWidth = 20
        Me.清單1_dgv.Size = New System.Drawing.Size(1560, 500)
        Me.清單1_dgv.TabIndex = 177
        Mono填滿欄寬.填滿欄寬(Me.清單1_dgv)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.清單_dgv)
        Me.Panel1.Controls.Add(Me.預設權限_dgv)
        Me.Panel1.Location = New System.Drawing.Point(12, 440)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 300)
        Me.Panel1.TabIndex = 178
        '
        '清單_dgv
        '
        Me.清單_dgv.AllowUserToAddRows = False
        Me.清單_dgv.Location = New System.Drawing.Point(0, 0)
        Me.清單_dgv.Name = "清單_dgv"
        Me.清單_dgv.Size = New System.Drawing.Size(800, 150)
        Me.清單_dgv.TabIndex = 179
        '
        '預設權限_dgv
        '
        Me.預設權限_dgv.AllowUserToAddRows = False
        Me.預設權限_dgv.Location = New System.Drawing.Point(0, 150)
        Me.預設權限_dgv.Name = "預設權限_dgv"
        Me.預設權限_dgv.Size = New System.Drawing.Size(800, 150)
        Me.預設權限_dgv.TabIndex = 180
        '
        '系統使用者管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1584, 952)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.清單1_dgv)
        Me.Controls.Add(Me.系統權限)
        Me.Controls.Add(Me.CheckBox63)
        Me.Controls.Add(Me.工人_ch)
        Me.Controls.Add(Me.小間距1_ch)
        Me.Controls.Add(Me.中間距1_ch)
        Me.Controls.Add(Me.大間距1_ch)
        Me.Controls.Add(Me.新增_bt)
        Me.Controls.Add(Me.確認新增_bt)
        Me.Controls.Add(Me.修改1_bt)
        Me.Controls.Add(Me.修改_bt)
        Me.Controls.Add(Me.刪除_bt)
        Me.Controls.Add(Me.顯示密碼_bt)
        Me.Controls.Add(Me.隱藏密碼_bt)
        Me.Controls.Add(Me.查詢_bt)
        Me.Controls.Add(Me.指定預設權限_bt)
        Me.Controls.Add(Me.自動生成_bt)
        Me.Controls.Add(Me.語轉扭_bt)
        Me.Controls.Add(Me.部門_cb)
        Me.Controls.Add(Me.部門1_cb)
        Me.Controls.Add(Me.處別_cb)
        Me.Controls.Add(Me.處別1_cb)
        Me.Controls.Add(Me.課別_cb)
        Me.Controls.Add(Me.課別1_cb)
        Me.Controls.Add(Me.組別_cb)
        Me.Controls.Add(Me.組別1_cb)
        Me.Controls.Add(Me.職稱_cb)
        Me.Controls.Add(Me.職稱1_cb)
        Me.Controls.Add(Me.級別_cb)
        Me.Controls.Add(Me.姓名_tb)
        Me.Controls.Add(Me.帳號_tb)
        Me.Controls.Add(Me.密碼_tb)
        Me.Controls.Add(Me.NAS帳號_tb)
        Me.Controls.Add(Me.NAS密碼_tb)
        Me.Controls.Add(Me.姓名_lb)
        Me.Controls.Add(Me.帳號_lb)
        Me.Controls.Add(Me.密碼_lb)
        Me.Controls.Add(Me.NAS帳號_lb)
        Me.Controls.Add(Me.NAS密碼_lb)
        Me.Controls.Add(Me.部門_lb)
        Me.Controls.Add(Me.處別_lb)
        Me.Controls.Add(Me.課別_lb)
        Me.Controls.Add(Me.組別_lb)
        Me.Controls.Add(Me.職稱_lb)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "系統使用者管理"
        Me.Text = "系統使用者管理"
        Me.系統權限.ResumeLayout(False)
        Me.業務權限_tp.ResumeLayout(False)
        Me.業務權限_tp.PerformLayout()
        Me.倉儲管理_tp.ResumeLayout(False)
        Me.倉儲管理_tp.PerformLayout()
        Me.工程權限_tp.ResumeLayout(False)
        Me.工程權限_tp.PerformLayout()
        Me.資料庫權限_tp.ResumeLayout(False)
        Me.資料庫權限_tp.PerformLayout()
        Me.人事管理_tp.ResumeLayout(False)
        Me.人事管理_tp.PerformLayout()
        Me.採購管理_tp.ResumeLayout(False)
        Me.採購管理_tp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.清單1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.預設權限_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

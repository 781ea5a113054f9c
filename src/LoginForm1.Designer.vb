<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LoginForm1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents 帳號_rtb As System.Windows.Forms.TextBox
    Friend WithEvents 密碼_rtb As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Windows Form 設計工具需要這個程序
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm1))
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.帳號_rtb = New System.Windows.Forms.TextBox()
        Me.密碼_rtb = New System.Windows.Forms.TextBox()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.系統登入_dgv = New System.Windows.Forms.DataGridView()
        Me.執行更新_bt = New System.Windows.Forms.Button()
        Me.隱藏開關_lb = New System.Windows.Forms.Label()
        Me.計算分流 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.公司線路_rb = New System.Windows.Forms.RadioButton()
        Me.伺服器區域_lb = New System.Windows.Forms.Label()
        Me.測試線路_rb = New System.Windows.Forms.RadioButton()
        Me.執行檔版本號_lb = New System.Windows.Forms.Label()
        Me.資料庫版本號_lb = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.密碼日期_tb = New System.Windows.Forms.TextBox()
        Me.密碼驗證_tb = New System.Windows.Forms.TextBox()
        Me.ftp清單_dgv = New System.Windows.Forms.DataGridView()
        Me.登入綁定_ch = New System.Windows.Forms.CheckBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.低網速模式_ch = New System.Windows.Forms.CheckBox()
        CType(Me.系統登入_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ftp清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.Location = New System.Drawing.Point(205, 49)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(188, 23)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "使用者名稱(&U)"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Location = New System.Drawing.Point(205, 97)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(188, 23)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "密碼(&P)"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '帳號_rtb
        '
        Me.帳號_rtb.Location = New System.Drawing.Point(207, 69)
        Me.帳號_rtb.Name = "帳號_rtb"
        Me.帳號_rtb.Size = New System.Drawing.Size(178, 22)
        Me.帳號_rtb.TabIndex = 1
        '
        '密碼_rtb
        '
        Me.密碼_rtb.Location = New System.Drawing.Point(207, 117)
        Me.密碼_rtb.Name = "密碼_rtb"
        Me.密碼_rtb.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.密碼_rtb.Size = New System.Drawing.Size(178, 22)
        Me.密碼_rtb.TabIndex = 3
        '
        'Cancel
        '
        Me.Cancel.BackgroundImage = Global.FH_ERP_SYS.My.Resources.Resources.Close
        Me.Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(297, 155)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(88, 41)
        Me.Cancel.TabIndex = 5
        '
        '系統登入_dgv
        '
        Me.系統登入_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.系統登入_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.系統登入_dgv.BackgroundColor = System.Drawing.Color.White
        Me.系統登入_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.系統登入_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.系統登入_dgv.Location = New System.Drawing.Point(412, 29)
        Me.系統登入_dgv.Name = "系統登入_dgv"
        Me.系統登入_dgv.RowHeadersWidth = 5
        Me.系統登入_dgv.RowTemplate.Height = 24
        Me.系統登入_dgv.Size = New System.Drawing.Size(240, 185)
        Me.系統登入_dgv.TabIndex = 644
        '
        '執行更新_bt
        '
        Me.執行更新_bt.Location = New System.Drawing.Point(412, 220)
        Me.執行更新_bt.Name = "執行更新_bt"
        Me.執行更新_bt.Size = New System.Drawing.Size(240, 23)
        Me.執行更新_bt.TabIndex = 645
        Me.執行更新_bt.Text = "執行更新"
        Me.執行更新_bt.UseVisualStyleBackColor = True
        '
        '隱藏開關_lb
        '
        Me.隱藏開關_lb.AutoEllipsis = True
        Me.隱藏開關_lb.BackColor = System.Drawing.Color.Transparent
        Me.隱藏開關_lb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.隱藏開關_lb.Location = New System.Drawing.Point(132, 5)
        Me.隱藏開關_lb.Name = "隱藏開關_lb"
        Me.隱藏開關_lb.Size = New System.Drawing.Size(75, 27)
        Me.隱藏開關_lb.TabIndex = 646
        Me.隱藏開關_lb.Text = "               "
        '
        '計算分流
        '
        Me.計算分流.Interval = 300
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        '公司線路_rb
        '
        Me.公司線路_rb.AutoSize = True
        Me.公司線路_rb.BackColor = System.Drawing.Color.Transparent
        Me.公司線路_rb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.公司線路_rb.ForeColor = System.Drawing.Color.Maroon
        Me.公司線路_rb.Location = New System.Drawing.Point(495, 4)
        Me.公司線路_rb.Margin = New System.Windows.Forms.Padding(4)
        Me.公司線路_rb.Name = "公司線路_rb"
        Me.公司線路_rb.Size = New System.Drawing.Size(73, 20)
        Me.公司線路_rb.TabIndex = 649
        Me.公司線路_rb.TabStop = True
        Me.公司線路_rb.Text = "公司線路"
        Me.公司線路_rb.UseVisualStyleBackColor = False
        '
        '伺服器區域_lb
        '
        Me.伺服器區域_lb.AutoSize = True
        Me.伺服器區域_lb.BackColor = System.Drawing.Color.Transparent
        Me.伺服器區域_lb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.伺服器區域_lb.ForeColor = System.Drawing.Color.Maroon
        Me.伺服器區域_lb.Location = New System.Drawing.Point(420, 6)
        Me.伺服器區域_lb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.伺服器區域_lb.Name = "伺服器區域_lb"
        Me.伺服器區域_lb.Size = New System.Drawing.Size(67, 16)
        Me.伺服器區域_lb.TabIndex = 648
        Me.伺服器區域_lb.Text = "伺服器區域"
        '
        '測試線路_rb
        '
        Me.測試線路_rb.AutoSize = True
        Me.測試線路_rb.BackColor = System.Drawing.Color.Transparent
        Me.測試線路_rb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.測試線路_rb.ForeColor = System.Drawing.Color.Maroon
        Me.測試線路_rb.Location = New System.Drawing.Point(576, 4)
        Me.測試線路_rb.Margin = New System.Windows.Forms.Padding(4)
        Me.測試線路_rb.Name = "測試線路_rb"
        Me.測試線路_rb.Size = New System.Drawing.Size(73, 20)
        Me.測試線路_rb.TabIndex = 650
        Me.測試線路_rb.TabStop = True
        Me.測試線路_rb.Text = "測試線路"
        Me.測試線路_rb.UseVisualStyleBackColor = False
        '
        '執行檔版本號_lb
        '
        Me.執行檔版本號_lb.AutoSize = True
        Me.執行檔版本號_lb.BackColor = System.Drawing.Color.Transparent
        Me.執行檔版本號_lb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.執行檔版本號_lb.ForeColor = System.Drawing.Color.Black
        Me.執行檔版本號_lb.Location = New System.Drawing.Point(215, 224)
        Me.執行檔版本號_lb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.執行檔版本號_lb.Name = "執行檔版本號_lb"
        Me.執行檔版本號_lb.Size = New System.Drawing.Size(158, 16)
        Me.執行檔版本號_lb.TabIndex = 651
        Me.執行檔版本號_lb.Text = "執行檔版本號 : 2018110801"
        '
        '資料庫版本號_lb
        '
        Me.資料庫版本號_lb.AutoSize = True
        Me.資料庫版本號_lb.BackColor = System.Drawing.Color.Transparent
        Me.資料庫版本號_lb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.資料庫版本號_lb.ForeColor = System.Drawing.Color.Black
        Me.資料庫版本號_lb.Location = New System.Drawing.Point(215, 207)
        Me.資料庫版本號_lb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.資料庫版本號_lb.Name = "資料庫版本號_lb"
        Me.資料庫版本號_lb.Size = New System.Drawing.Size(158, 16)
        Me.資料庫版本號_lb.TabIndex = 652
        Me.資料庫版本號_lb.Text = "資料庫版本號 : 2018110801"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.密碼日期_tb)
        Me.Panel1.Controls.Add(Me.密碼驗證_tb)
        Me.Panel1.Controls.Add(Me.ftp清單_dgv)
        Me.Panel1.Controls.Add(Me.登入綁定_ch)
        Me.Panel1.Location = New System.Drawing.Point(454, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(155, 70)
        Me.Panel1.TabIndex = 653
        '
        '密碼日期_tb
        '
        Me.密碼日期_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.密碼日期_tb.Location = New System.Drawing.Point(76, 31)
        Me.密碼日期_tb.Margin = New System.Windows.Forms.Padding(5)
        Me.密碼日期_tb.Name = "密碼日期_tb"
        Me.密碼日期_tb.Size = New System.Drawing.Size(67, 23)
        Me.密碼日期_tb.TabIndex = 642
        '
        '密碼驗證_tb
        '
        Me.密碼驗證_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.密碼驗證_tb.Location = New System.Drawing.Point(3, 31)
        Me.密碼驗證_tb.Margin = New System.Windows.Forms.Padding(5)
        Me.密碼驗證_tb.Name = "密碼驗證_tb"
        Me.密碼驗證_tb.Size = New System.Drawing.Size(67, 23)
        Me.密碼驗證_tb.TabIndex = 641
        '
        'ftp清單_dgv
        '
        Me.ftp清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ftp清單_dgv.Location = New System.Drawing.Point(3, 4)
        Me.ftp清單_dgv.Name = "ftp清單_dgv"
        Me.ftp清單_dgv.RowHeadersWidth = 5
        Me.ftp清單_dgv.RowTemplate.Height = 24
        Me.ftp清單_dgv.Size = New System.Drawing.Size(67, 23)
        Me.ftp清單_dgv.TabIndex = 639
        '
        '登入綁定_ch
        '
        Me.登入綁定_ch.AutoSize = True
        Me.登入綁定_ch.BackColor = System.Drawing.Color.White
        Me.登入綁定_ch.Location = New System.Drawing.Point(76, 6)
        Me.登入綁定_ch.Name = "登入綁定_ch"
        Me.登入綁定_ch.Size = New System.Drawing.Size(72, 16)
        Me.登入綁定_ch.TabIndex = 640
        Me.登入綁定_ch.Text = "登入綁定"
        Me.登入綁定_ch.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.BackgroundImage = Global.FH_ERP_SYS.My.Resources.Resources._Select
        Me.OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.OK.Location = New System.Drawing.Point(207, 155)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(88, 41)
        Me.OK.TabIndex = 4
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.BackgroundImage = Global.FH_ERP_SYS.My.Resources.Resources.LOGO
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LogoPictureBox.Location = New System.Drawing.Point(335, 4)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LogoPictureBox.TabIndex = 647
        Me.LogoPictureBox.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = Global.FH_ERP_SYS.My.Resources.Resources._76
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(422, 252)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        '低網速模式_ch
        '
        Me.低網速模式_ch.AutoSize = True
        Me.低網速模式_ch.Location = New System.Drawing.Point(207, 7)
        Me.低網速模式_ch.Name = "低網速模式_ch"
        Me.低網速模式_ch.Size = New System.Drawing.Size(84, 16)
        Me.低網速模式_ch.TabIndex = 654
        Me.低網速模式_ch.Text = "低網速模式"
        Me.低網速模式_ch.UseVisualStyleBackColor = True
        '
        'LoginForm1
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(655, 250)
        Me.Controls.Add(Me.低網速模式_ch)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.執行檔版本號_lb)
        Me.Controls.Add(Me.資料庫版本號_lb)
        Me.Controls.Add(Me.公司線路_rb)
        Me.Controls.Add(Me.伺服器區域_lb)
        Me.Controls.Add(Me.測試線路_rb)
        Me.Controls.Add(Me.隱藏開關_lb)
        Me.Controls.Add(Me.執行更新_bt)
        Me.Controls.Add(Me.系統登入_dgv)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.密碼_rtb)
        Me.Controls.Add(Me.帳號_rtb)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FENRADEX-ERP-SYS"
        CType(Me.系統登入_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ftp清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 系統登入_dgv As DataGridView
    Friend WithEvents 執行更新_bt As Button
    Friend WithEvents 隱藏開關_lb As Label
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents 計算分流 As Timer
    Friend WithEvents Timer1 As Timer
    Friend WithEvents 公司線路_rb As RadioButton
    Friend WithEvents 伺服器區域_lb As Label
    Friend WithEvents 測試線路_rb As RadioButton
    Friend WithEvents 執行檔版本號_lb As Label
    Friend WithEvents 資料庫版本號_lb As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents 密碼日期_tb As TextBox
    Friend WithEvents 密碼驗證_tb As TextBox
    Friend WithEvents ftp清單_dgv As DataGridView
    Friend WithEvents 登入綁定_ch As CheckBox
    Friend WithEvents 低網速模式_ch As CheckBox
End Class

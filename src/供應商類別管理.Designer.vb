<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 供應商類別管理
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(供應商類別管理))
        Me.類別清單_dgv = New System.Windows.Forms.DataGridView()
        Me.刪除_bt = New System.Windows.Forms.Button()
        Me.新增_bt = New System.Windows.Forms.Button()
        Me.修改_bt = New System.Windows.Forms.Button()
        Me.類別1_tb = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.類別編號_tb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.類別3_tb = New System.Windows.Forms.TextBox()
        Me.類別2_tb = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.語轉扭_bt = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.A1_lb = New System.Windows.Forms.Label()
        Me.A2_lb = New System.Windows.Forms.Label()
        Me.A3_lb = New System.Windows.Forms.Label()
        CType(Me.類別清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        '類別清單_dgv
        '
        Me.類別清單_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.類別清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.類別清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.類別清單_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.類別清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.類別清單_dgv.Location = New System.Drawing.Point(3, 54)
        Me.類別清單_dgv.Name = "類別清單_dgv"
        Me.類別清單_dgv.RowHeadersWidth = 5
        DataGridViewCellStyle3.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.類別清單_dgv.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.類別清單_dgv.RowTemplate.Height = 24
        Me.類別清單_dgv.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.類別清單_dgv.Size = New System.Drawing.Size(493, 479)
        Me.類別清單_dgv.TabIndex = 184
        '
        '刪除_bt
        '
        Me.刪除_bt.BackgroundImage = My.Resources.Resources.GarbageEmpty
        Me.刪除_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.刪除_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.刪除_bt.ForeColor = System.Drawing.Color.Red
        Me.刪除_bt.Location = New System.Drawing.Point(446, 2)
        Me.刪除_bt.Name = "刪除_bt"
        Me.刪除_bt.Size = New System.Drawing.Size(50, 50)
        Me.刪除_bt.TabIndex = 187
        Me.刪除_bt.UseVisualStyleBackColor = True
        '
        '新增_bt
        '
        Me.新增_bt.BackgroundImage = My.Resources.Resources.add_2
        Me.新增_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.新增_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.新增_bt.ForeColor = System.Drawing.Color.Blue
        Me.新增_bt.Location = New System.Drawing.Point(343, 2)
        Me.新增_bt.Name = "新增_bt"
        Me.新增_bt.Size = New System.Drawing.Size(50, 50)
        Me.新增_bt.TabIndex = 185
        Me.新增_bt.UseVisualStyleBackColor = True
        '
        '修改_bt
        '
        Me.修改_bt.BackgroundImage = My.Resources.Resources.SAVER
        Me.修改_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.修改_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.修改_bt.ForeColor = System.Drawing.Color.DarkGreen
        Me.修改_bt.Location = New System.Drawing.Point(395, 2)
        Me.修改_bt.Name = "修改_bt"
        Me.修改_bt.Size = New System.Drawing.Size(50, 50)
        Me.修改_bt.TabIndex = 186
        Me.修改_bt.UseVisualStyleBackColor = True
        '
        '類別1_tb
        '
        Me.類別1_tb.Location = New System.Drawing.Point(5, 16)
        Me.類別1_tb.Name = "類別1_tb"
        Me.類別1_tb.Size = New System.Drawing.Size(181, 23)
        Me.類別1_tb.TabIndex = 1360
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.類別1_tb)
        Me.GroupBox1.Controls.Add(Me.類別編號_tb)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(337, 48)
        Me.GroupBox1.TabIndex = 1362
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "供應商類別"
        '
        '類別編號_tb
        '
        Me.類別編號_tb.Location = New System.Drawing.Point(245, 16)
        Me.類別編號_tb.Name = "類別編號_tb"
        Me.類別編號_tb.Size = New System.Drawing.Size(88, 23)
        Me.類別編號_tb.TabIndex = 1363
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(188, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 1364
        Me.Label1.Text = "類別編號"
        '
        '類別3_tb
        '
        Me.類別3_tb.Location = New System.Drawing.Point(45, 161)
        Me.類別3_tb.Name = "類別3_tb"
        Me.類別3_tb.Size = New System.Drawing.Size(194, 23)
        Me.類別3_tb.TabIndex = 1364
        '
        '類別2_tb
        '
        Me.類別2_tb.Location = New System.Drawing.Point(3, 3)
        Me.類別2_tb.Name = "類別2_tb"
        Me.類別2_tb.Size = New System.Drawing.Size(194, 23)
        Me.類別2_tb.TabIndex = 1362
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
        Me.語轉扭_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.語轉扭_bt.ForeColor = System.Drawing.Color.Black
        Me.語轉扭_bt.Location = New System.Drawing.Point(125, 61)
        Me.語轉扭_bt.Name = "語轉扭_bt"
        Me.語轉扭_bt.Size = New System.Drawing.Size(22, 22)
        Me.語轉扭_bt.TabIndex = 1836
        Me.語轉扭_bt.Text = "L"
        Me.語轉扭_bt.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.A3_lb)
        Me.Panel1.Controls.Add(Me.A2_lb)
        Me.Panel1.Controls.Add(Me.A1_lb)
        Me.Panel1.Controls.Add(Me.類別2_tb)
        Me.Panel1.Controls.Add(Me.語轉扭_bt)
        Me.Panel1.Location = New System.Drawing.Point(42, 129)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 156)
        Me.Panel1.TabIndex = 1838
        '
        'A1_lb
        '
        Me.A1_lb.AutoSize = True
        Me.A1_lb.Location = New System.Drawing.Point(12, 61)
        Me.A1_lb.Name = "A1_lb"
        Me.A1_lb.Size = New System.Drawing.Size(55, 16)
        Me.A1_lb.TabIndex = 1837
        Me.A1_lb.Text = "繁體中文"
        '
        'A2_lb
        '
        Me.A2_lb.AutoSize = True
        Me.A2_lb.Location = New System.Drawing.Point(12, 86)
        Me.A2_lb.Name = "A2_lb"
        Me.A2_lb.Size = New System.Drawing.Size(69, 16)
        Me.A2_lb.TabIndex = 1838
        Me.A2_lb.Text = "Indonesian"
        '
        'A3_lb
        '
        Me.A3_lb.AutoSize = True
        Me.A3_lb.Location = New System.Drawing.Point(12, 112)
        Me.A3_lb.Name = "A3_lb"
        Me.A3_lb.Size = New System.Drawing.Size(47, 16)
        Me.A3_lb.TabIndex = 1839
        Me.A3_lb.Text = "English"
        '
        '供應商類別管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 536)
        Me.Controls.Add(Me.新增_bt)
        Me.Controls.Add(Me.修改_bt)
        Me.Controls.Add(Me.刪除_bt)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.類別清單_dgv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.類別3_tb)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "供應商類別管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "供應商類別管理"
        CType(Me.類別清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The code sets the column weights after binding: Mono shares the width out again only with this
        Mono填滿欄寬.填滿欄寬(Me.類別清單_dgv)

    End Sub
    Friend WithEvents 類別清單_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents 刪除_bt As System.Windows.Forms.Button
    Friend WithEvents 新增_bt As System.Windows.Forms.Button
    Friend WithEvents 修改_bt As System.Windows.Forms.Button
    Friend WithEvents 類別1_tb As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 類別3_tb As System.Windows.Forms.TextBox
    Friend WithEvents 類別2_tb As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 類別編號_tb As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 語轉扭_bt As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents A3_lb As System.Windows.Forms.Label
    Friend WithEvents A2_lb As System.Windows.Forms.Label
    Friend WithEvents A1_lb As System.Windows.Forms.Label
End Class

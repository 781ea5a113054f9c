<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 市構件分類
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.群組1_dgv = New System.Windows.Forms.DataGridView()
        Me.群組2_dgv = New System.Windows.Forms.DataGridView()
        Me.群組3_dgv = New System.Windows.Forms.DataGridView()
        Me.群組4_dgv = New System.Windows.Forms.DataGridView()
        Me.A1_tb = New System.Windows.Forms.TextBox()
        Me.A2_tb = New System.Windows.Forms.TextBox()
        Me.A3_tb = New System.Windows.Forms.TextBox()
        Me.A4_tb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.存檔1_bt = New System.Windows.Forms.Button()
        Me.ADD1_tb = New System.Windows.Forms.Button()
        Me.存檔2_bt = New System.Windows.Forms.Button()
        Me.ADD2_tb = New System.Windows.Forms.Button()
        Me.存檔3_bt = New System.Windows.Forms.Button()
        Me.ADD3_tb = New System.Windows.Forms.Button()
        Me.存檔4_bt = New System.Windows.Forms.Button()
        Me.ADD4_tb = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.規則_tb = New System.Windows.Forms.TextBox()
        Me.B4_tb = New System.Windows.Forms.TextBox()
        Me.B3_tb = New System.Windows.Forms.TextBox()
        Me.B2_tb = New System.Windows.Forms.TextBox()
        Me.B1_tb = New System.Windows.Forms.TextBox()
        Me.規則1_tb = New System.Windows.Forms.TextBox()
        Me.C4_tb = New System.Windows.Forms.TextBox()
        Me.C3_tb = New System.Windows.Forms.TextBox()
        Me.C2_tb = New System.Windows.Forms.TextBox()
        Me.C1_tb = New System.Windows.Forms.TextBox()
        CType(Me.群組1_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.群組2_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.群組3_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.群組4_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '群組1_dgv
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.群組1_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.群組1_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.群組1_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.群組1_dgv.BackgroundColor = System.Drawing.Color.White
        Me.群組1_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.群組1_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.群組1_dgv.Location = New System.Drawing.Point(2, 80)
        Me.群組1_dgv.Name = "群組1_dgv"
        Me.群組1_dgv.RowHeadersWidth = 5
        Me.群組1_dgv.RowTemplate.Height = 24
        Me.群組1_dgv.Size = New System.Drawing.Size(180, 317)
        Me.群組1_dgv.TabIndex = 1834
        '
        '群組2_dgv
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.群組2_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.群組2_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.群組2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.群組2_dgv.BackgroundColor = System.Drawing.Color.White
        Me.群組2_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.群組2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.群組2_dgv.Location = New System.Drawing.Point(183, 80)
        Me.群組2_dgv.Name = "群組2_dgv"
        Me.群組2_dgv.RowHeadersWidth = 5
        Me.群組2_dgv.RowTemplate.Height = 24
        Me.群組2_dgv.Size = New System.Drawing.Size(180, 317)
        Me.群組2_dgv.TabIndex = 1835
        '
        '群組3_dgv
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.群組3_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.群組3_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.群組3_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.群組3_dgv.BackgroundColor = System.Drawing.Color.White
        Me.群組3_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.群組3_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.群組3_dgv.Location = New System.Drawing.Point(364, 80)
        Me.群組3_dgv.Name = "群組3_dgv"
        Me.群組3_dgv.RowHeadersWidth = 5
        Me.群組3_dgv.RowTemplate.Height = 24
        Me.群組3_dgv.Size = New System.Drawing.Size(180, 317)
        Me.群組3_dgv.TabIndex = 1836
        '
        '群組4_dgv
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.群組4_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.群組4_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.群組4_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.群組4_dgv.BackgroundColor = System.Drawing.Color.White
        Me.群組4_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.群組4_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.群組4_dgv.Location = New System.Drawing.Point(545, 80)
        Me.群組4_dgv.Name = "群組4_dgv"
        Me.群組4_dgv.RowHeadersWidth = 5
        Me.群組4_dgv.RowTemplate.Height = 24
        Me.群組4_dgv.Size = New System.Drawing.Size(180, 317)
        Me.群組4_dgv.TabIndex = 1837
        '
        'A1_tb
        '
        Me.A1_tb.Location = New System.Drawing.Point(2, 56)
        Me.A1_tb.Name = "A1_tb"
        Me.A1_tb.Size = New System.Drawing.Size(180, 23)
        Me.A1_tb.TabIndex = 1838
        '
        'A2_tb
        '
        Me.A2_tb.Location = New System.Drawing.Point(183, 56)
        Me.A2_tb.Name = "A2_tb"
        Me.A2_tb.Size = New System.Drawing.Size(180, 23)
        Me.A2_tb.TabIndex = 1839
        '
        'A3_tb
        '
        Me.A3_tb.Location = New System.Drawing.Point(364, 56)
        Me.A3_tb.Name = "A3_tb"
        Me.A3_tb.Size = New System.Drawing.Size(180, 23)
        Me.A3_tb.TabIndex = 1840
        '
        'A4_tb
        '
        Me.A4_tb.Location = New System.Drawing.Point(545, 56)
        Me.A4_tb.Name = "A4_tb"
        Me.A4_tb.Size = New System.Drawing.Size(180, 23)
        Me.A4_tb.TabIndex = 1841
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 16)
        Me.Label1.TabIndex = 1842
        Me.Label1.Text = "一階"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 16)
        Me.Label2.TabIndex = 1843
        Me.Label2.Text = "二階"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(366, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 16)
        Me.Label3.TabIndex = 1844
        Me.Label3.Text = "三階"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(547, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 1845
        Me.Label4.Text = "四階"
        '
        '存檔1_bt
        '
        Me.存檔1_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.存檔1_bt.BackgroundImage = My.Resources.Resources.SAVER
        Me.存檔1_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.存檔1_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存檔1_bt.ForeColor = System.Drawing.Color.DarkGreen
        Me.存檔1_bt.Location = New System.Drawing.Point(149, 26)
        Me.存檔1_bt.Name = "存檔1_bt"
        Me.存檔1_bt.Size = New System.Drawing.Size(30, 30)
        Me.存檔1_bt.TabIndex = 1847
        Me.存檔1_bt.UseVisualStyleBackColor = True
        '
        'ADD1_tb
        '
        Me.ADD1_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ADD1_tb.BackgroundImage = My.Resources.Resources.New_Folder
        Me.ADD1_tb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ADD1_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ADD1_tb.ForeColor = System.Drawing.Color.Blue
        Me.ADD1_tb.Location = New System.Drawing.Point(119, 26)
        Me.ADD1_tb.Name = "ADD1_tb"
        Me.ADD1_tb.Size = New System.Drawing.Size(30, 30)
        Me.ADD1_tb.TabIndex = 1846
        Me.ADD1_tb.UseVisualStyleBackColor = True
        '
        '存檔2_bt
        '
        Me.存檔2_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.存檔2_bt.BackgroundImage = My.Resources.Resources.SAVER
        Me.存檔2_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.存檔2_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存檔2_bt.ForeColor = System.Drawing.Color.DarkGreen
        Me.存檔2_bt.Location = New System.Drawing.Point(331, 26)
        Me.存檔2_bt.Name = "存檔2_bt"
        Me.存檔2_bt.Size = New System.Drawing.Size(30, 30)
        Me.存檔2_bt.TabIndex = 1849
        Me.存檔2_bt.UseVisualStyleBackColor = True
        '
        'ADD2_tb
        '
        Me.ADD2_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ADD2_tb.BackgroundImage = My.Resources.Resources.New_Folder
        Me.ADD2_tb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ADD2_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ADD2_tb.ForeColor = System.Drawing.Color.Blue
        Me.ADD2_tb.Location = New System.Drawing.Point(301, 26)
        Me.ADD2_tb.Name = "ADD2_tb"
        Me.ADD2_tb.Size = New System.Drawing.Size(30, 30)
        Me.ADD2_tb.TabIndex = 1848
        Me.ADD2_tb.UseVisualStyleBackColor = True
        '
        '存檔3_bt
        '
        Me.存檔3_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.存檔3_bt.BackgroundImage = My.Resources.Resources.SAVER
        Me.存檔3_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.存檔3_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存檔3_bt.ForeColor = System.Drawing.Color.DarkGreen
        Me.存檔3_bt.Location = New System.Drawing.Point(512, 26)
        Me.存檔3_bt.Name = "存檔3_bt"
        Me.存檔3_bt.Size = New System.Drawing.Size(30, 30)
        Me.存檔3_bt.TabIndex = 1851
        Me.存檔3_bt.UseVisualStyleBackColor = True
        '
        'ADD3_tb
        '
        Me.ADD3_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ADD3_tb.BackgroundImage = My.Resources.Resources.New_Folder
        Me.ADD3_tb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ADD3_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ADD3_tb.ForeColor = System.Drawing.Color.Blue
        Me.ADD3_tb.Location = New System.Drawing.Point(482, 26)
        Me.ADD3_tb.Name = "ADD3_tb"
        Me.ADD3_tb.Size = New System.Drawing.Size(30, 30)
        Me.ADD3_tb.TabIndex = 1850
        Me.ADD3_tb.UseVisualStyleBackColor = True
        '
        '存檔4_bt
        '
        Me.存檔4_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.存檔4_bt.BackgroundImage = My.Resources.Resources.SAVER
        Me.存檔4_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.存檔4_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.存檔4_bt.ForeColor = System.Drawing.Color.DarkGreen
        Me.存檔4_bt.Location = New System.Drawing.Point(693, 26)
        Me.存檔4_bt.Name = "存檔4_bt"
        Me.存檔4_bt.Size = New System.Drawing.Size(30, 30)
        Me.存檔4_bt.TabIndex = 1853
        Me.存檔4_bt.UseVisualStyleBackColor = True
        '
        'ADD4_tb
        '
        Me.ADD4_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ADD4_tb.BackgroundImage = My.Resources.Resources.New_Folder
        Me.ADD4_tb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ADD4_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ADD4_tb.ForeColor = System.Drawing.Color.Blue
        Me.ADD4_tb.Location = New System.Drawing.Point(663, 26)
        Me.ADD4_tb.Name = "ADD4_tb"
        Me.ADD4_tb.Size = New System.Drawing.Size(30, 30)
        Me.ADD4_tb.TabIndex = 1852
        Me.ADD4_tb.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 1854
        Me.Label5.Text = "物料代碼"
        '
        '規則_tb
        '
        Me.規則_tb.Location = New System.Drawing.Point(62, 2)
        Me.規則_tb.Name = "規則_tb"
        Me.規則_tb.ReadOnly = True
        Me.規則_tb.Size = New System.Drawing.Size(120, 23)
        Me.規則_tb.TabIndex = 1855
        '
        'B4_tb
        '
        Me.B4_tb.Location = New System.Drawing.Point(58, 188)
        Me.B4_tb.Name = "B4_tb"
        Me.B4_tb.Size = New System.Drawing.Size(45, 23)
        Me.B4_tb.TabIndex = 1859
        '
        'B3_tb
        '
        Me.B3_tb.Location = New System.Drawing.Point(14, 188)
        Me.B3_tb.Name = "B3_tb"
        Me.B3_tb.Size = New System.Drawing.Size(45, 23)
        Me.B3_tb.TabIndex = 1858
        '
        'B2_tb
        '
        Me.B2_tb.Location = New System.Drawing.Point(58, 159)
        Me.B2_tb.Name = "B2_tb"
        Me.B2_tb.Size = New System.Drawing.Size(45, 23)
        Me.B2_tb.TabIndex = 1857
        '
        'B1_tb
        '
        Me.B1_tb.Location = New System.Drawing.Point(14, 159)
        Me.B1_tb.Name = "B1_tb"
        Me.B1_tb.Size = New System.Drawing.Size(45, 23)
        Me.B1_tb.TabIndex = 1856
        '
        '規則1_tb
        '
        Me.規則1_tb.Location = New System.Drawing.Point(183, 2)
        Me.規則1_tb.Name = "規則1_tb"
        Me.規則1_tb.ReadOnly = True
        Me.規則1_tb.Size = New System.Drawing.Size(180, 23)
        Me.規則1_tb.TabIndex = 1860
        '
        'C4_tb
        '
        Me.C4_tb.Location = New System.Drawing.Point(58, 130)
        Me.C4_tb.Name = "C4_tb"
        Me.C4_tb.Size = New System.Drawing.Size(45, 23)
        Me.C4_tb.TabIndex = 1864
        '
        'C3_tb
        '
        Me.C3_tb.Location = New System.Drawing.Point(14, 130)
        Me.C3_tb.Name = "C3_tb"
        Me.C3_tb.Size = New System.Drawing.Size(45, 23)
        Me.C3_tb.TabIndex = 1863
        '
        'C2_tb
        '
        Me.C2_tb.Location = New System.Drawing.Point(58, 101)
        Me.C2_tb.Name = "C2_tb"
        Me.C2_tb.Size = New System.Drawing.Size(45, 23)
        Me.C2_tb.TabIndex = 1862
        '
        'C1_tb
        '
        Me.C1_tb.Location = New System.Drawing.Point(14, 101)
        Me.C1_tb.Name = "C1_tb"
        Me.C1_tb.Size = New System.Drawing.Size(45, 23)
        Me.C1_tb.TabIndex = 1861
        '
        '市構件分類
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 398)
        Me.Controls.Add(Me.群組1_dgv)
        Me.Controls.Add(Me.C4_tb)
        Me.Controls.Add(Me.C3_tb)
        Me.Controls.Add(Me.C2_tb)
        Me.Controls.Add(Me.C1_tb)
        Me.Controls.Add(Me.規則1_tb)
        Me.Controls.Add(Me.B4_tb)
        Me.Controls.Add(Me.B3_tb)
        Me.Controls.Add(Me.B2_tb)
        Me.Controls.Add(Me.B1_tb)
        Me.Controls.Add(Me.規則_tb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.存檔4_bt)
        Me.Controls.Add(Me.ADD4_tb)
        Me.Controls.Add(Me.存檔3_bt)
        Me.Controls.Add(Me.ADD3_tb)
        Me.Controls.Add(Me.存檔2_bt)
        Me.Controls.Add(Me.ADD2_tb)
        Me.Controls.Add(Me.存檔1_bt)
        Me.Controls.Add(Me.ADD1_tb)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.A4_tb)
        Me.Controls.Add(Me.A3_tb)
        Me.Controls.Add(Me.A2_tb)
        Me.Controls.Add(Me.A1_tb)
        Me.Controls.Add(Me.群組4_dgv)
        Me.Controls.Add(Me.群組3_dgv)
        Me.Controls.Add(Me.群組2_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "市構件分類"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "市構件分類"
        CType(Me.群組1_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組2_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組3_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.群組4_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents 群組1_dgv As DataGridView
    Friend WithEvents 群組2_dgv As DataGridView
    Friend WithEvents 群組3_dgv As DataGridView
    Friend WithEvents 群組4_dgv As DataGridView
    Friend WithEvents A1_tb As TextBox
    Friend WithEvents A2_tb As TextBox
    Friend WithEvents A3_tb As TextBox
    Friend WithEvents A4_tb As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents 存檔1_bt As Button
    Friend WithEvents ADD1_tb As Button
    Friend WithEvents 存檔2_bt As Button
    Friend WithEvents ADD2_tb As Button
    Friend WithEvents 存檔3_bt As Button
    Friend WithEvents ADD3_tb As Button
    Friend WithEvents 存檔4_bt As Button
    Friend WithEvents ADD4_tb As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents 規則_tb As TextBox
    Friend WithEvents B4_tb As TextBox
    Friend WithEvents B3_tb As TextBox
    Friend WithEvents B2_tb As TextBox
    Friend WithEvents B1_tb As TextBox
    Friend WithEvents 規則1_tb As TextBox
    Friend WithEvents C4_tb As TextBox
    Friend WithEvents C3_tb As TextBox
    Friend WithEvents C2_tb As TextBox
    Friend WithEvents C1_tb As TextBox
End Class

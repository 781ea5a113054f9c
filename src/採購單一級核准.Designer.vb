<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 採購單一級核准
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
        Me.供應商清單_dgv = New System.Windows.Forms.DataGridView()
        Me.採購單清單_dgv = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.採購單號_tb = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.供應商編號_tb = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.需求日期_dtp = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.使用地點_tb = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.折扣比_tb = New System.Windows.Forms.TextBox()
        Me.稅金計算_ch = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.手動號碼_tb = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.圖片編碼_tb = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.驗證碼_tb = New System.Windows.Forms.TextBox()
        Me.稅金比_tb = New System.Windows.Forms.TextBox()
        Me.簽名檔_dgv = New System.Windows.Forms.DataGridView()
        Me.簽名檔_pb = New System.Windows.Forms.PictureBox()
        Me.修改_bt = New System.Windows.Forms.Button()
        Me.核准_bt = New System.Windows.Forms.Button()
        Me.作廢_bt = New System.Windows.Forms.Button()
        Me.明細_dgv = New System.Windows.Forms.DataGridView()
        CType(Me.供應商清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.採購單清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.簽名檔_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.簽名檔_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '供應商清單_dgv
        '
        Me.供應商清單_dgv.AllowUserToAddRows = False
        Me.供應商清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.供應商清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.供應商清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.供應商清單_dgv.ReadOnly = True
        Me.供應商清單_dgv.Location = New System.Drawing.Point(10, 10)
        Me.供應商清單_dgv.Name = "供應商清單_dgv"
        Me.供應商清單_dgv.RowHeadersWidth = 25
        Me.供應商清單_dgv.Size = New System.Drawing.Size(250, 380)
        Me.供應商清單_dgv.TabIndex = 0
        '
        '採購單清單_dgv
        '
        Me.採購單清單_dgv.AllowUserToAddRows = False
        Me.採購單清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.採購單清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.採購單清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.採購單清單_dgv.ReadOnly = True
        Me.採購單清單_dgv.Location = New System.Drawing.Point(270, 10)
        Me.採購單清單_dgv.Name = "採購單清單_dgv"
        Me.採購單清單_dgv.RowHeadersWidth = 25
        Me.採購單清單_dgv.Size = New System.Drawing.Size(740, 380)
        Me.採購單清單_dgv.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Text = "採購單號"
        Me.Label1.Location = New System.Drawing.Point(1020, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 2
        '
        '採購單號_tb
        '
        Me.採購單號_tb.ReadOnly = True
        Me.採購單號_tb.Location = New System.Drawing.Point(1100, 10)
        Me.採購單號_tb.Name = "採購單號_tb"
        Me.採購單號_tb.Size = New System.Drawing.Size(200, 23)
        Me.採購單號_tb.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Text = "供應商編號"
        Me.Label2.Location = New System.Drawing.Point(1020, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 4
        '
        '供應商編號_tb
        '
        Me.供應商編號_tb.ReadOnly = True
        Me.供應商編號_tb.Location = New System.Drawing.Point(1100, 40)
        Me.供應商編號_tb.Name = "供應商編號_tb"
        Me.供應商編號_tb.Size = New System.Drawing.Size(200, 23)
        Me.供應商編號_tb.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Text = "需求日期"
        Me.Label3.Location = New System.Drawing.Point(1020, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 6
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.需求日期_dtp.Location = New System.Drawing.Point(1100, 70)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(200, 23)
        Me.需求日期_dtp.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Text = "使用地點"
        Me.Label4.Location = New System.Drawing.Point(1020, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 8
        '
        '使用地點_tb
        '
        Me.使用地點_tb.Location = New System.Drawing.Point(1100, 100)
        Me.使用地點_tb.Name = "使用地點_tb"
        Me.使用地點_tb.Size = New System.Drawing.Size(200, 23)
        Me.使用地點_tb.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Text = "折扣%"
        Me.Label5.Location = New System.Drawing.Point(1020, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 10
        '
        '折扣比_tb
        '
        Me.折扣比_tb.Location = New System.Drawing.Point(1100, 130)
        Me.折扣比_tb.Name = "折扣比_tb"
        Me.折扣比_tb.Size = New System.Drawing.Size(200, 23)
        Me.折扣比_tb.TabIndex = 11
        '
        '稅金計算_ch
        '
        Me.稅金計算_ch.AutoSize = True
        Me.稅金計算_ch.Text = "稅金%"
        Me.稅金計算_ch.Location = New System.Drawing.Point(1020, 162)
        Me.稅金計算_ch.Name = "稅金計算_ch"
        Me.稅金計算_ch.Size = New System.Drawing.Size(70, 20)
        Me.稅金計算_ch.TabIndex = 12
        Me.稅金計算_ch.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Text = "手動號碼"
        Me.Label6.Location = New System.Drawing.Point(1020, 193)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 13
        '
        '手動號碼_tb
        '
        Me.手動號碼_tb.Location = New System.Drawing.Point(1100, 190)
        Me.手動號碼_tb.Name = "手動號碼_tb"
        Me.手動號碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.手動號碼_tb.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Text = "圖片編碼"
        Me.Label7.Location = New System.Drawing.Point(1020, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 16)
        Me.Label7.TabIndex = 15
        '
        '圖片編碼_tb
        '
        Me.圖片編碼_tb.ReadOnly = True
        Me.圖片編碼_tb.Location = New System.Drawing.Point(1100, 220)
        Me.圖片編碼_tb.Name = "圖片編碼_tb"
        Me.圖片編碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.圖片編碼_tb.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Text = "驗證碼"
        Me.Label8.Location = New System.Drawing.Point(1020, 253)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 17
        '
        '驗證碼_tb
        '
        Me.驗證碼_tb.Location = New System.Drawing.Point(1100, 250)
        Me.驗證碼_tb.Name = "驗證碼_tb"
        Me.驗證碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.驗證碼_tb.TabIndex = 18
        '
        '稅金比_tb
        '
        Me.稅金比_tb.Location = New System.Drawing.Point(1100, 160)
        Me.稅金比_tb.Name = "稅金比_tb"
        Me.稅金比_tb.Size = New System.Drawing.Size(200, 23)
        Me.稅金比_tb.TabIndex = 19
        '
        '簽名檔_dgv
        '
        Me.簽名檔_dgv.AllowUserToAddRows = False
        Me.簽名檔_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.簽名檔_dgv.BackgroundColor = System.Drawing.Color.White
        Me.簽名檔_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.簽名檔_dgv.ReadOnly = True
        Me.簽名檔_dgv.Location = New System.Drawing.Point(1020, 280)
        Me.簽名檔_dgv.Name = "簽名檔_dgv"
        Me.簽名檔_dgv.RowHeadersWidth = 25
        Me.簽名檔_dgv.Size = New System.Drawing.Size(200, 90)
        Me.簽名檔_dgv.TabIndex = 20
        '
        '簽名檔_pb
        '
        Me.簽名檔_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.簽名檔_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.簽名檔_pb.Location = New System.Drawing.Point(1230, 280)
        Me.簽名檔_pb.Name = "簽名檔_pb"
        Me.簽名檔_pb.Size = New System.Drawing.Size(260, 90)
        Me.簽名檔_pb.TabIndex = 21
        '
        '修改_bt
        '
        Me.修改_bt.Text = "修改"
        Me.修改_bt.Location = New System.Drawing.Point(1020, 380)
        Me.修改_bt.Name = "修改_bt"
        Me.修改_bt.Size = New System.Drawing.Size(80, 32)
        Me.修改_bt.TabIndex = 22
        Me.修改_bt.UseVisualStyleBackColor = True
        '
        '核准_bt
        '
        Me.核准_bt.Text = "核准"
        Me.核准_bt.Location = New System.Drawing.Point(1105, 380)
        Me.核准_bt.Name = "核准_bt"
        Me.核准_bt.Size = New System.Drawing.Size(80, 32)
        Me.核准_bt.TabIndex = 23
        Me.核准_bt.UseVisualStyleBackColor = True
        '
        '作廢_bt
        '
        Me.作廢_bt.Text = "作廢"
        Me.作廢_bt.Location = New System.Drawing.Point(1190, 380)
        Me.作廢_bt.Name = "作廢_bt"
        Me.作廢_bt.Size = New System.Drawing.Size(80, 32)
        Me.作廢_bt.TabIndex = 24
        Me.作廢_bt.UseVisualStyleBackColor = True
        '
        '明細_dgv
        '
        Me.明細_dgv.AllowUserToAddRows = False
        Me.明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.明細_dgv.BackgroundColor = System.Drawing.Color.White
        Me.明細_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.明細_dgv.ReadOnly = True
        Me.明細_dgv.Location = New System.Drawing.Point(10, 420)
        Me.明細_dgv.Name = "明細_dgv"
        Me.明細_dgv.RowHeadersWidth = 25
        Me.明細_dgv.Size = New System.Drawing.Size(1480, 420)
        Me.明細_dgv.TabIndex = 25
        '
        '採購單一級核准
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1500, 850)
        Me.Controls.Add(Me.供應商清單_dgv)
        Me.Controls.Add(Me.採購單清單_dgv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.採購單號_tb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.供應商編號_tb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.需求日期_dtp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.使用地點_tb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.折扣比_tb)
        Me.Controls.Add(Me.稅金計算_ch)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.手動號碼_tb)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.圖片編碼_tb)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.驗證碼_tb)
        Me.Controls.Add(Me.稅金比_tb)
        Me.Controls.Add(Me.簽名檔_dgv)
        Me.Controls.Add(Me.簽名檔_pb)
        Me.Controls.Add(Me.修改_bt)
        Me.Controls.Add(Me.核准_bt)
        Me.Controls.Add(Me.作廢_bt)
        Me.Controls.Add(Me.明細_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "採購單一級核准"
        Me.Text = "採購單一級核准"
        CType(Me.供應商清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.採購單清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.簽名檔_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.簽名檔_pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The lines' picture field gets its image column under Mono too
        Mono圖片欄.補圖片欄(Me.明細_dgv)

    End Sub

    Friend WithEvents 供應商清單_dgv As DataGridView
    Friend WithEvents 採購單清單_dgv As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents 採購單號_tb As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents 供應商編號_tb As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents 需求日期_dtp As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents 使用地點_tb As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents 折扣比_tb As TextBox
    Friend WithEvents 稅金計算_ch As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents 手動號碼_tb As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents 圖片編碼_tb As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents 驗證碼_tb As TextBox
    Friend WithEvents 稅金比_tb As TextBox
    Friend WithEvents 簽名檔_dgv As DataGridView
    Friend WithEvents 簽名檔_pb As PictureBox
    Friend WithEvents 修改_bt As Button
    Friend WithEvents 核准_bt As Button
    Friend WithEvents 作廢_bt As Button
    Friend WithEvents 明細_dgv As DataGridView
End Class

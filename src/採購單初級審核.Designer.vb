<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 採購單初級審核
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
        Me.稅金比_tb = New System.Windows.Forms.TextBox()
        Me.存檔_bt = New System.Windows.Forms.Button()
        Me.核對_bt = New System.Windows.Forms.Button()
        Me.審核_bt = New System.Windows.Forms.Button()
        Me.作廢_bt = New System.Windows.Forms.Button()
        Me.明細_dgv = New System.Windows.Forms.DataGridView()
        CType(Me.採購單清單_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '採購單清單_dgv
        '
        Me.採購單清單_dgv.AllowUserToAddRows = False
        Me.採購單清單_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.採購單清單_dgv.BackgroundColor = System.Drawing.Color.White
        Me.採購單清單_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.採購單清單_dgv.ReadOnly = True
        Me.採購單清單_dgv.Location = New System.Drawing.Point(10, 10)
        Me.採購單清單_dgv.Name = "採購單清單_dgv"
        Me.採購單清單_dgv.RowHeadersWidth = 25
        Me.採購單清單_dgv.Size = New System.Drawing.Size(900, 380)
        Me.採購單清單_dgv.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Text = "採購單號"
        Me.Label1.Location = New System.Drawing.Point(925, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 1
        '
        '採購單號_tb
        '
        Me.採購單號_tb.ReadOnly = True
        Me.採購單號_tb.Location = New System.Drawing.Point(1005, 10)
        Me.採購單號_tb.Name = "採購單號_tb"
        Me.採購單號_tb.Size = New System.Drawing.Size(200, 23)
        Me.採購單號_tb.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Text = "供應商編號"
        Me.Label2.Location = New System.Drawing.Point(925, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 3
        '
        '供應商編號_tb
        '
        Me.供應商編號_tb.ReadOnly = True
        Me.供應商編號_tb.Location = New System.Drawing.Point(1005, 40)
        Me.供應商編號_tb.Name = "供應商編號_tb"
        Me.供應商編號_tb.Size = New System.Drawing.Size(200, 23)
        Me.供應商編號_tb.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Text = "需求日期"
        Me.Label3.Location = New System.Drawing.Point(925, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 5
        '
        '需求日期_dtp
        '
        Me.需求日期_dtp.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.需求日期_dtp.Location = New System.Drawing.Point(1005, 70)
        Me.需求日期_dtp.Name = "需求日期_dtp"
        Me.需求日期_dtp.Size = New System.Drawing.Size(200, 23)
        Me.需求日期_dtp.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Text = "使用地點"
        Me.Label4.Location = New System.Drawing.Point(925, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 7
        '
        '使用地點_tb
        '
        Me.使用地點_tb.Location = New System.Drawing.Point(1005, 100)
        Me.使用地點_tb.Name = "使用地點_tb"
        Me.使用地點_tb.Size = New System.Drawing.Size(200, 23)
        Me.使用地點_tb.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Text = "折扣%"
        Me.Label5.Location = New System.Drawing.Point(925, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 9
        '
        '折扣比_tb
        '
        Me.折扣比_tb.Location = New System.Drawing.Point(1005, 130)
        Me.折扣比_tb.Name = "折扣比_tb"
        Me.折扣比_tb.Size = New System.Drawing.Size(200, 23)
        Me.折扣比_tb.TabIndex = 10
        '
        '稅金計算_ch
        '
        Me.稅金計算_ch.AutoSize = True
        Me.稅金計算_ch.Text = "稅金%"
        Me.稅金計算_ch.Location = New System.Drawing.Point(925, 162)
        Me.稅金計算_ch.Name = "稅金計算_ch"
        Me.稅金計算_ch.Size = New System.Drawing.Size(70, 20)
        Me.稅金計算_ch.TabIndex = 11
        Me.稅金計算_ch.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Text = "手動號碼"
        Me.Label6.Location = New System.Drawing.Point(925, 193)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 12
        '
        '手動號碼_tb
        '
        Me.手動號碼_tb.Location = New System.Drawing.Point(1005, 190)
        Me.手動號碼_tb.Name = "手動號碼_tb"
        Me.手動號碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.手動號碼_tb.TabIndex = 13
        '
        '稅金比_tb
        '
        Me.稅金比_tb.Location = New System.Drawing.Point(1005, 160)
        Me.稅金比_tb.Name = "稅金比_tb"
        Me.稅金比_tb.Size = New System.Drawing.Size(200, 23)
        Me.稅金比_tb.TabIndex = 14
        '
        '存檔_bt
        '
        Me.存檔_bt.Text = "存檔"
        Me.存檔_bt.Location = New System.Drawing.Point(925, 230)
        Me.存檔_bt.Name = "存檔_bt"
        Me.存檔_bt.Size = New System.Drawing.Size(80, 32)
        Me.存檔_bt.TabIndex = 15
        Me.存檔_bt.UseVisualStyleBackColor = True
        '
        '核對_bt
        '
        Me.核對_bt.Text = "核對"
        Me.核對_bt.Location = New System.Drawing.Point(1010, 230)
        Me.核對_bt.Name = "核對_bt"
        Me.核對_bt.Size = New System.Drawing.Size(80, 32)
        Me.核對_bt.TabIndex = 16
        Me.核對_bt.UseVisualStyleBackColor = True
        '
        '審核_bt
        '
        Me.審核_bt.Text = "審核"
        Me.審核_bt.Location = New System.Drawing.Point(1095, 230)
        Me.審核_bt.Name = "審核_bt"
        Me.審核_bt.Size = New System.Drawing.Size(80, 32)
        Me.審核_bt.TabIndex = 17
        Me.審核_bt.UseVisualStyleBackColor = True
        '
        '作廢_bt
        '
        Me.作廢_bt.Text = "作廢"
        Me.作廢_bt.Location = New System.Drawing.Point(1180, 230)
        Me.作廢_bt.Name = "作廢_bt"
        Me.作廢_bt.Size = New System.Drawing.Size(80, 32)
        Me.作廢_bt.TabIndex = 18
        Me.作廢_bt.UseVisualStyleBackColor = True
        '
        '明細_dgv
        '
        Me.明細_dgv.AllowUserToAddRows = False
        Me.明細_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.明細_dgv.BackgroundColor = System.Drawing.Color.White
        Me.明細_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.明細_dgv.ReadOnly = True
        Me.明細_dgv.Location = New System.Drawing.Point(10, 400)
        Me.明細_dgv.Name = "明細_dgv"
        Me.明細_dgv.RowHeadersWidth = 25
        Me.明細_dgv.Size = New System.Drawing.Size(1380, 440)
        Me.明細_dgv.TabIndex = 19
        '
        '採購單初級審核
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 850)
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
        Me.Controls.Add(Me.稅金比_tb)
        Me.Controls.Add(Me.存檔_bt)
        Me.Controls.Add(Me.核對_bt)
        Me.Controls.Add(Me.審核_bt)
        Me.Controls.Add(Me.作廢_bt)
        Me.Controls.Add(Me.明細_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "採購單初級審核"
        Me.Text = "採購單初級審核"
        CType(Me.採購單清單_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.明細_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The lines' picture field gets its image column under Mono too
        Mono圖片欄.補圖片欄(Me.明細_dgv)

    End Sub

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
    Friend WithEvents 稅金比_tb As TextBox
    Friend WithEvents 存檔_bt As Button
    Friend WithEvents 核對_bt As Button
    Friend WithEvents 審核_bt As Button
    Friend WithEvents 作廢_bt As Button
    Friend WithEvents 明細_dgv As DataGridView
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 採購單二級核准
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
        Me.圖片編碼_tb = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.驗證碼_tb = New System.Windows.Forms.TextBox()
        Me.簽名檔_dgv = New System.Windows.Forms.DataGridView()
        Me.簽名檔_pb = New System.Windows.Forms.PictureBox()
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
        Me.Label2.Text = "圖片編碼"
        Me.Label2.Location = New System.Drawing.Point(1020, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 4
        '
        '圖片編碼_tb
        '
        Me.圖片編碼_tb.ReadOnly = True
        Me.圖片編碼_tb.Location = New System.Drawing.Point(1100, 40)
        Me.圖片編碼_tb.Name = "圖片編碼_tb"
        Me.圖片編碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.圖片編碼_tb.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Text = "驗證碼"
        Me.Label3.Location = New System.Drawing.Point(1020, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 6
        '
        '驗證碼_tb
        '
        Me.驗證碼_tb.Location = New System.Drawing.Point(1100, 70)
        Me.驗證碼_tb.Name = "驗證碼_tb"
        Me.驗證碼_tb.Size = New System.Drawing.Size(200, 23)
        Me.驗證碼_tb.TabIndex = 7
        '
        '簽名檔_dgv
        '
        Me.簽名檔_dgv.AllowUserToAddRows = False
        Me.簽名檔_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.簽名檔_dgv.BackgroundColor = System.Drawing.Color.White
        Me.簽名檔_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.簽名檔_dgv.ReadOnly = True
        Me.簽名檔_dgv.Location = New System.Drawing.Point(1020, 100)
        Me.簽名檔_dgv.Name = "簽名檔_dgv"
        Me.簽名檔_dgv.RowHeadersWidth = 25
        Me.簽名檔_dgv.Size = New System.Drawing.Size(200, 90)
        Me.簽名檔_dgv.TabIndex = 8
        '
        '簽名檔_pb
        '
        Me.簽名檔_pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.簽名檔_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.簽名檔_pb.Location = New System.Drawing.Point(1230, 100)
        Me.簽名檔_pb.Name = "簽名檔_pb"
        Me.簽名檔_pb.Size = New System.Drawing.Size(260, 90)
        Me.簽名檔_pb.TabIndex = 9
        '
        '核准_bt
        '
        Me.核准_bt.Text = "核准"
        Me.核准_bt.Location = New System.Drawing.Point(1020, 200)
        Me.核准_bt.Name = "核准_bt"
        Me.核准_bt.Size = New System.Drawing.Size(80, 32)
        Me.核准_bt.TabIndex = 10
        Me.核准_bt.UseVisualStyleBackColor = True
        '
        '作廢_bt
        '
        Me.作廢_bt.Text = "作廢"
        Me.作廢_bt.Location = New System.Drawing.Point(1105, 200)
        Me.作廢_bt.Name = "作廢_bt"
        Me.作廢_bt.Size = New System.Drawing.Size(80, 32)
        Me.作廢_bt.TabIndex = 11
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
        Me.明細_dgv.Size = New System.Drawing.Size(1480, 440)
        Me.明細_dgv.TabIndex = 12
        '
        '採購單二級核准
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1500, 850)
        Me.Controls.Add(Me.供應商清單_dgv)
        Me.Controls.Add(Me.採購單清單_dgv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.採購單號_tb)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.圖片編碼_tb)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.驗證碼_tb)
        Me.Controls.Add(Me.簽名檔_dgv)
        Me.Controls.Add(Me.簽名檔_pb)
        Me.Controls.Add(Me.核准_bt)
        Me.Controls.Add(Me.作廢_bt)
        Me.Controls.Add(Me.明細_dgv)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Name = "採購單二級核准"
        Me.Text = "採購單二級核准"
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
    Friend WithEvents 圖片編碼_tb As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents 驗證碼_tb As TextBox
    Friend WithEvents 簽名檔_dgv As DataGridView
    Friend WithEvents 簽名檔_pb As PictureBox
    Friend WithEvents 核准_bt As Button
    Friend WithEvents 作廢_bt As Button
    Friend WithEvents 明細_dgv As DataGridView
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BOM表請購數量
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
        Me.NUD1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.送出_bt = New System.Windows.Forms.Button()
        CType(Me.NUD1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NUD1
        '
        Me.NUD1.Location = New System.Drawing.Point(150, 4)
        Me.NUD1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NUD1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD1.Name = "NUD1"
        Me.NUD1.Size = New System.Drawing.Size(62, 23)
        Me.NUD1.TabIndex = 0
        Me.NUD1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "請輸入要請購BOM的數量"
        '
        '送出_bt
        '
        Me.送出_bt.BackgroundImage = My.Resources.Resources.check
        Me.送出_bt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.送出_bt.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.送出_bt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.送出_bt.Location = New System.Drawing.Point(217, 2)
        Me.送出_bt.Name = "送出_bt"
        Me.送出_bt.Size = New System.Drawing.Size(62, 28)
        Me.送出_bt.TabIndex = 1937
        Me.送出_bt.UseVisualStyleBackColor = True
        '
        'BOM表請購數量
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 32)
        Me.ControlBox = False
        Me.Controls.Add(Me.送出_bt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUD1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BOM表請購數量"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BOM表請購數量"
        CType(Me.NUD1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NUD1 As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents 送出_bt As Button
End Class

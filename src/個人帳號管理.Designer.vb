<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 個人帳號管理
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
        Me.姓名_lb = New System.Windows.Forms.Label()
        Me.剩餘有效日_lb = New System.Windows.Forms.Label()
        Me.密碼_lb = New System.Windows.Forms.Label()
        Me.帳號_lb = New System.Windows.Forms.Label()
        Me.上次修改日期_lb = New System.Windows.Forms.Label()
        Me.天_lb = New System.Windows.Forms.Label()
        Me.姓名_rtb = New System.Windows.Forms.TextBox()
        Me.帳號_rtb = New System.Windows.Forms.TextBox()
        Me.密碼_rtb = New System.Windows.Forms.TextBox()
        Me.上次修改日期_rtb = New System.Windows.Forms.TextBox()
        Me.剩餘有效日_rtb = New System.Windows.Forms.TextBox()
        Me.存檔_rbt = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        '姓名_lb
        '
        Me.姓名_lb.AutoSize = True
        Me.姓名_lb.BackColor = System.Drawing.Color.Transparent
        Me.姓名_lb.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.姓名_lb.Location = New System.Drawing.Point(3, 4)
        Me.姓名_lb.Name = "姓名_lb"
        Me.姓名_lb.Size = New System.Drawing.Size(34, 17)
        Me.姓名_lb.TabIndex = 44
        Me.姓名_lb.Text = "姓名"
        '
        '剩餘有效日_lb
        '
        Me.剩餘有效日_lb.AutoSize = True
        Me.剩餘有效日_lb.BackColor = System.Drawing.Color.Transparent
        Me.剩餘有效日_lb.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.剩餘有效日_lb.Location = New System.Drawing.Point(4, 105)
        Me.剩餘有效日_lb.Name = "剩餘有效日_lb"
        Me.剩餘有效日_lb.Size = New System.Drawing.Size(73, 17)
        Me.剩餘有效日_lb.TabIndex = 48
        Me.剩餘有效日_lb.Text = "剩餘有效日"
        Me.剩餘有效日_lb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '密碼_lb
        '
        Me.密碼_lb.AutoSize = True
        Me.密碼_lb.BackColor = System.Drawing.Color.Transparent
        Me.密碼_lb.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.密碼_lb.Location = New System.Drawing.Point(4, 53)
        Me.密碼_lb.Name = "密碼_lb"
        Me.密碼_lb.Size = New System.Drawing.Size(34, 17)
        Me.密碼_lb.TabIndex = 45
        Me.密碼_lb.Text = "密碼"
        '
        '帳號_lb
        '
        Me.帳號_lb.AutoSize = True
        Me.帳號_lb.BackColor = System.Drawing.Color.Transparent
        Me.帳號_lb.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.帳號_lb.Location = New System.Drawing.Point(3, 29)
        Me.帳號_lb.Name = "帳號_lb"
        Me.帳號_lb.Size = New System.Drawing.Size(34, 17)
        Me.帳號_lb.TabIndex = 46
        Me.帳號_lb.Text = "帳號"
        '
        '上次修改日期_lb
        '
        Me.上次修改日期_lb.AutoSize = True
        Me.上次修改日期_lb.BackColor = System.Drawing.Color.Transparent
        Me.上次修改日期_lb.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.上次修改日期_lb.Location = New System.Drawing.Point(1, 80)
        Me.上次修改日期_lb.Name = "上次修改日期_lb"
        Me.上次修改日期_lb.Size = New System.Drawing.Size(86, 17)
        Me.上次修改日期_lb.TabIndex = 47
        Me.上次修改日期_lb.Text = "上次修改日期"
        '
        '天_lb
        '
        Me.天_lb.AutoSize = True
        Me.天_lb.BackColor = System.Drawing.Color.Transparent
        Me.天_lb.Location = New System.Drawing.Point(172, 106)
        Me.天_lb.Name = "天_lb"
        Me.天_lb.Size = New System.Drawing.Size(19, 16)
        Me.天_lb.TabIndex = 49
        Me.天_lb.Text = "天"
        '
        '姓名_rtb
        '
        Me.姓名_rtb.Location = New System.Drawing.Point(43, 2)
        Me.姓名_rtb.Name = "姓名_rtb"
        Me.姓名_rtb.Size = New System.Drawing.Size(145, 23)
        Me.姓名_rtb.TabIndex = 50
        '
        '帳號_rtb
        '
        Me.帳號_rtb.Location = New System.Drawing.Point(43, 27)
        Me.帳號_rtb.Name = "帳號_rtb"
        Me.帳號_rtb.Size = New System.Drawing.Size(145, 23)
        Me.帳號_rtb.TabIndex = 51
        '
        '密碼_rtb
        '
        Me.密碼_rtb.Location = New System.Drawing.Point(43, 52)
        Me.密碼_rtb.Name = "密碼_rtb"
        Me.密碼_rtb.Size = New System.Drawing.Size(145, 23)
        Me.密碼_rtb.TabIndex = 52
        '
        '上次修改日期_rtb
        '
        Me.上次修改日期_rtb.Location = New System.Drawing.Point(88, 77)
        Me.上次修改日期_rtb.Name = "上次修改日期_rtb"
        Me.上次修改日期_rtb.Size = New System.Drawing.Size(100, 23)
        Me.上次修改日期_rtb.TabIndex = 53
        '
        '剩餘有效日_rtb
        '
        Me.剩餘有效日_rtb.Location = New System.Drawing.Point(78, 102)
        Me.剩餘有效日_rtb.Name = "剩餘有效日_rtb"
        Me.剩餘有效日_rtb.Size = New System.Drawing.Size(91, 23)
        Me.剩餘有效日_rtb.TabIndex = 54
        '
        '存檔_rbt
        '
        Me.存檔_rbt.BackgroundImage = My.Resources.Resources.SAVER
        Me.存檔_rbt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.存檔_rbt.Location = New System.Drawing.Point(4, 126)
        Me.存檔_rbt.Name = "存檔_rbt"
        Me.存檔_rbt.Size = New System.Drawing.Size(184, 51)
        Me.存檔_rbt.TabIndex = 55
        Me.存檔_rbt.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipTitle = "系統說明"
        '
        '個人帳號管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(193, 179)
        Me.Controls.Add(Me.存檔_rbt)
        Me.Controls.Add(Me.剩餘有效日_rtb)
        Me.Controls.Add(Me.上次修改日期_rtb)
        Me.Controls.Add(Me.密碼_rtb)
        Me.Controls.Add(Me.帳號_rtb)
        Me.Controls.Add(Me.姓名_rtb)
        Me.Controls.Add(Me.姓名_lb)
        Me.Controls.Add(Me.剩餘有效日_lb)
        Me.Controls.Add(Me.密碼_lb)
        Me.Controls.Add(Me.帳號_lb)
        Me.Controls.Add(Me.上次修改日期_lb)
        Me.Controls.Add(Me.天_lb)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "個人帳號管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "個人帳號管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents 姓名_lb As Label
    Friend WithEvents 剩餘有效日_lb As Label
    Friend WithEvents 密碼_lb As Label
    Friend WithEvents 帳號_lb As Label
    Friend WithEvents 上次修改日期_lb As Label
    Friend WithEvents 天_lb As Label
    Friend WithEvents 姓名_rtb As TextBox
    Friend WithEvents 帳號_rtb As TextBox
    Friend WithEvents 密碼_rtb As TextBox
    Friend WithEvents 上次修改日期_rtb As TextBox
    Friend WithEvents 剩餘有效日_rtb As TextBox
    Friend WithEvents 存檔_rbt As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class

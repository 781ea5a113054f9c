<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 倉儲分區控制表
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
        Me.倉儲分區_dgv = New System.Windows.Forms.DataGridView()
        Me.倉級_lb = New System.Windows.Forms.Label()
        Me.倉級_tb = New System.Windows.Forms.TextBox()
        Me.倉名編號_lb = New System.Windows.Forms.Label()
        Me.倉名編號_tb = New System.Windows.Forms.TextBox()
        Me.倉名_lb = New System.Windows.Forms.Label()
        Me.倉名_tb = New System.Windows.Forms.TextBox()
        Me.CXL_ch = New System.Windows.Forms.CheckBox()
        Me.新增_bt = New System.Windows.Forms.Button()
        Me.修改_bt = New System.Windows.Forms.Button()
        Me.刪除_bt = New System.Windows.Forms.Button()
        CType(Me.倉儲分區_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '倉儲分區_dgv
        '
        Me.倉儲分區_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉儲分區_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.倉儲分區_dgv.ReadOnly = True
        Me.倉儲分區_dgv.Location = New System.Drawing.Point(12, 12)
        Me.倉儲分區_dgv.Name = "倉儲分區_dgv"
        Me.倉儲分區_dgv.Size = New System.Drawing.Size(560, 436)
        '
        '倉級_lb
        '
        Me.倉級_lb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉級_lb.AutoSize = True
        Me.倉級_lb.Location = New System.Drawing.Point(585, 15)
        Me.倉級_lb.Name = "倉級_lb"
        Me.倉級_lb.Size = New System.Drawing.Size(34, 17)
        Me.倉級_lb.Text = "倉級"
        '
        '倉級_tb
        '
        Me.倉級_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉級_tb.Location = New System.Drawing.Point(660, 12)
        Me.倉級_tb.Name = "倉級_tb"
        Me.倉級_tb.Size = New System.Drawing.Size(150, 23)
        '
        '倉名編號_lb
        '
        Me.倉名編號_lb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉名編號_lb.AutoSize = True
        Me.倉名編號_lb.Location = New System.Drawing.Point(585, 44)
        Me.倉名編號_lb.Name = "倉名編號_lb"
        Me.倉名編號_lb.Size = New System.Drawing.Size(60, 17)
        Me.倉名編號_lb.Text = "倉名編號"
        '
        '倉名編號_tb
        '
        Me.倉名編號_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉名編號_tb.Location = New System.Drawing.Point(660, 41)
        Me.倉名編號_tb.Name = "倉名編號_tb"
        Me.倉名編號_tb.Size = New System.Drawing.Size(150, 23)
        '
        '倉名_lb
        '
        Me.倉名_lb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉名_lb.AutoSize = True
        Me.倉名_lb.Location = New System.Drawing.Point(585, 73)
        Me.倉名_lb.Name = "倉名_lb"
        Me.倉名_lb.Size = New System.Drawing.Size(34, 17)
        Me.倉名_lb.Text = "倉名"
        '
        '倉名_tb
        '
        Me.倉名_tb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.倉名_tb.Location = New System.Drawing.Point(660, 70)
        Me.倉名_tb.Name = "倉名_tb"
        Me.倉名_tb.Size = New System.Drawing.Size(150, 23)
        '
        'CXL_ch
        '
        Me.CXL_ch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CXL_ch.AutoSize = True
        Me.CXL_ch.Location = New System.Drawing.Point(660, 99)
        Me.CXL_ch.Name = "CXL_ch"
        Me.CXL_ch.Size = New System.Drawing.Size(90, 20)
        Me.CXL_ch.Text = "作廢 CXL"
        '
        '新增_bt
        '
        Me.新增_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.新增_bt.Location = New System.Drawing.Point(585, 130)
        Me.新增_bt.Name = "新增_bt"
        Me.新增_bt.Size = New System.Drawing.Size(70, 27)
        Me.新增_bt.Text = "新增"
        '
        '修改_bt
        '
        Me.修改_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.修改_bt.Location = New System.Drawing.Point(660, 130)
        Me.修改_bt.Name = "修改_bt"
        Me.修改_bt.Size = New System.Drawing.Size(70, 27)
        Me.修改_bt.Text = "修改"
        '
        '刪除_bt
        '
        Me.刪除_bt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.刪除_bt.Location = New System.Drawing.Point(735, 130)
        Me.刪除_bt.Name = "刪除_bt"
        Me.刪除_bt.Size = New System.Drawing.Size(70, 27)
        Me.刪除_bt.Text = "刪除"
        '
        '倉儲分區控制表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ClientSize = New System.Drawing.Size(824, 460)
        Me.Text = "倉儲分區控制表"
        Me.Controls.Add(Me.倉儲分區_dgv)
        Me.Controls.Add(Me.倉級_lb)
        Me.Controls.Add(Me.倉級_tb)
        Me.Controls.Add(Me.倉名編號_lb)
        Me.Controls.Add(Me.倉名編號_tb)
        Me.Controls.Add(Me.倉名_lb)
        Me.Controls.Add(Me.倉名_tb)
        Me.Controls.Add(Me.CXL_ch)
        Me.Controls.Add(Me.新增_bt)
        Me.Controls.Add(Me.修改_bt)
        Me.Controls.Add(Me.刪除_bt)
        Me.Name = "倉儲分區控制表"
        CType(Me.倉儲分區_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 倉儲分區_dgv As DataGridView
    Friend WithEvents 倉級_lb As Label
    Friend WithEvents 倉級_tb As TextBox
    Friend WithEvents 倉名編號_lb As Label
    Friend WithEvents 倉名編號_tb As TextBox
    Friend WithEvents 倉名_lb As Label
    Friend WithEvents 倉名_tb As TextBox
    Friend WithEvents CXL_ch As CheckBox
    Friend WithEvents 新增_bt As Button
    Friend WithEvents 修改_bt As Button
    Friend WithEvents 刪除_bt As Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 下拉清單_1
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.清單_lb = New System.Windows.Forms.ListBox()
        Me.確定_bt = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '清單_lb
        '
        Me.清單_lb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.清單_lb.Font = New System.Drawing.Font("微軟正黑體", 11.0!)
        Me.清單_lb.IntegralHeight = False
        Me.清單_lb.Name = "清單_lb"
        Me.清單_lb.TabIndex = 0
        '
        '確定_bt
        '
        Me.確定_bt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.確定_bt.Name = "確定_bt"
        Me.確定_bt.Size = New System.Drawing.Size(300, 30)
        Me.確定_bt.TabIndex = 1
        Me.確定_bt.Text = "確定"
        '
        '下拉清單_1
        '
        Me.AcceptButton = Me.確定_bt
        Me.ClientSize = New System.Drawing.Size(300, 500)
        Me.Controls.Add(Me.清單_lb)
        Me.Controls.Add(Me.確定_bt)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "下拉清單_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請選擇"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 清單_lb As ListBox
    Friend WithEvents 確定_bt As Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 下拉清單_2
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
        Me.清單_flp = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        '清單_flp
        '
        Me.清單_flp.AutoScroll = True
        Me.清單_flp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.清單_flp.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.清單_flp.Name = "清單_flp"
        Me.清單_flp.TabIndex = 0
        Me.清單_flp.WrapContents = False
        '
        '下拉清單_2
        '
        Me.ClientSize = New System.Drawing.Size(300, 420)
        Me.Controls.Add(Me.清單_flp)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "下拉清單_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請選擇"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 清單_flp As FlowLayoutPanel
End Class

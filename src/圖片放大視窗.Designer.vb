<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 圖片放大視窗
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
        Me.圖片_pb = New System.Windows.Forms.PictureBox()
        CType(Me.圖片_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '圖片_pb
        '
        Me.圖片_pb.BackColor = System.Drawing.Color.White
        Me.圖片_pb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.圖片_pb.Name = "圖片_pb"
        Me.圖片_pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.圖片_pb.TabIndex = 0
        Me.圖片_pb.TabStop = False
        '
        '圖片放大視窗
        '
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.圖片_pb)
        Me.Name = "圖片放大視窗"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "圖片放大"
        CType(Me.圖片_pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents 圖片_pb As PictureBox
End Class

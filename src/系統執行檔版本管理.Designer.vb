<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 系統執行檔版本管理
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
        Me.中更5 = New System.Windows.Forms.TextBox()
        Me.中更4 = New System.Windows.Forms.TextBox()
        Me.中更3 = New System.Windows.Forms.TextBox()
        Me.中更2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.中更1 = New System.Windows.Forms.TextBox()
        Me.小更5 = New System.Windows.Forms.TextBox()
        Me.小更4 = New System.Windows.Forms.TextBox()
        Me.小更3 = New System.Windows.Forms.TextBox()
        Me.小更2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.小更1 = New System.Windows.Forms.TextBox()
        Me.資料庫版本號_lb = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.版本號_tb = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        '中更5
        '
        Me.中更5.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.中更5.Location = New System.Drawing.Point(392, 154)
        Me.中更5.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.中更5.Name = "中更5"
        Me.中更5.Size = New System.Drawing.Size(80, 23)
        Me.中更5.TabIndex = 705
        '
        '中更4
        '
        Me.中更4.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.中更4.Location = New System.Drawing.Point(308, 154)
        Me.中更4.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.中更4.Name = "中更4"
        Me.中更4.Size = New System.Drawing.Size(80, 23)
        Me.中更4.TabIndex = 704
        '
        '中更3
        '
        Me.中更3.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.中更3.Location = New System.Drawing.Point(224, 154)
        Me.中更3.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.中更3.Name = "中更3"
        Me.中更3.Size = New System.Drawing.Size(80, 23)
        Me.中更3.TabIndex = 703
        '
        '中更2
        '
        Me.中更2.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.中更2.Location = New System.Drawing.Point(140, 154)
        Me.中更2.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.中更2.Name = "中更2"
        Me.中更2.Size = New System.Drawing.Size(80, 23)
        Me.中更2.TabIndex = 702
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(12, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 16)
        Me.Label4.TabIndex = 701
        Me.Label4.Text = "中更新"
        '
        '中更1
        '
        Me.中更1.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.中更1.Location = New System.Drawing.Point(56, 154)
        Me.中更1.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.中更1.Name = "中更1"
        Me.中更1.Size = New System.Drawing.Size(80, 23)
        Me.中更1.TabIndex = 700
        '
        '小更5
        '
        Me.小更5.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.小更5.Location = New System.Drawing.Point(392, 130)
        Me.小更5.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.小更5.Name = "小更5"
        Me.小更5.Size = New System.Drawing.Size(80, 23)
        Me.小更5.TabIndex = 699
        '
        '小更4
        '
        Me.小更4.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.小更4.Location = New System.Drawing.Point(308, 130)
        Me.小更4.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.小更4.Name = "小更4"
        Me.小更4.Size = New System.Drawing.Size(80, 23)
        Me.小更4.TabIndex = 698
        '
        '小更3
        '
        Me.小更3.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.小更3.Location = New System.Drawing.Point(224, 130)
        Me.小更3.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.小更3.Name = "小更3"
        Me.小更3.Size = New System.Drawing.Size(80, 23)
        Me.小更3.TabIndex = 697
        '
        '小更2
        '
        Me.小更2.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.小更2.Location = New System.Drawing.Point(140, 130)
        Me.小更2.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.小更2.Name = "小更2"
        Me.小更2.Size = New System.Drawing.Size(80, 23)
        Me.小更2.TabIndex = 696
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(12, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 695
        Me.Label1.Text = "小更新"
        '
        '小更1
        '
        Me.小更1.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.小更1.Location = New System.Drawing.Point(56, 130)
        Me.小更1.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.小更1.Name = "小更1"
        Me.小更1.Size = New System.Drawing.Size(80, 23)
        Me.小更1.TabIndex = 694
        '
        '資料庫版本號_lb
        '
        Me.資料庫版本號_lb.AutoSize = True
        Me.資料庫版本號_lb.BackColor = System.Drawing.SystemColors.Control
        Me.資料庫版本號_lb.Location = New System.Drawing.Point(2, 36)
        Me.資料庫版本號_lb.Name = "資料庫版本號_lb"
        Me.資料庫版本號_lb.Size = New System.Drawing.Size(158, 16)
        Me.資料庫版本號_lb.TabIndex = 689
        Me.資料庫版本號_lb.Text = "資料庫版本號 : 2018110801"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(161, 3)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 48)
        Me.Button1.TabIndex = 686
        Me.Button1.Text = "修改"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(8, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 16)
        Me.Label3.TabIndex = 685
        Me.Label3.Text = "版本號"
        '
        '版本號_tb
        '
        Me.版本號_tb.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.版本號_tb.Location = New System.Drawing.Point(59, 7)
        Me.版本號_tb.Margin = New System.Windows.Forms.Padding(5)
        Me.版本號_tb.Name = "版本號_tb"
        Me.版本號_tb.Size = New System.Drawing.Size(101, 23)
        Me.版本號_tb.TabIndex = 684
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderBrowserDialog1.SelectedPath = "C:\Users\USER\Desktop"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "jpg"
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        Me.SaveFileDialog1.Title = "指定檔案名稱與選擇檔案路徑"
        '
        '系統執行檔版本管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 55)
        Me.Controls.Add(Me.中更5)
        Me.Controls.Add(Me.中更4)
        Me.Controls.Add(Me.中更3)
        Me.Controls.Add(Me.中更2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.中更1)
        Me.Controls.Add(Me.小更5)
        Me.Controls.Add(Me.小更4)
        Me.Controls.Add(Me.小更3)
        Me.Controls.Add(Me.小更2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.小更1)
        Me.Controls.Add(Me.資料庫版本號_lb)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.版本號_tb)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "系統執行檔版本管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系統執行檔版本管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents 中更5 As TextBox
    Friend WithEvents 中更4 As TextBox
    Friend WithEvents 中更3 As TextBox
    Friend WithEvents 中更2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents 中更1 As TextBox
    Friend WithEvents 小更5 As TextBox
    Friend WithEvents 小更4 As TextBox
    Friend WithEvents 小更3 As TextBox
    Friend WithEvents 小更2 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents 小更1 As TextBox
    Friend WithEvents 資料庫版本號_lb As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents 版本號_tb As TextBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
End Class

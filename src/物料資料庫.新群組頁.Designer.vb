Partial Class 物料資料庫
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle151 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle152 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle153 As DataGridViewCellStyle = New DataGridViewCellStyle()
        ' 物料新群組_tp
        物料新群組_tp.BorderStyle = BorderStyle.Fixed3D
        物料新群組_tp.Controls.Add(物料新群駔_P)
        物料新群組_tp.Controls.Add(Label14)
        物料新群組_tp.Location = New Point(4, 28)
        物料新群組_tp.Name = "物料新群組_tp"
        物料新群組_tp.Padding = New Padding(3)
        物料新群組_tp.Size = New Size(1906, 939)
        物料新群組_tp.TabIndex = 1
        物料新群組_tp.Text = "物料新群組"
        物料新群組_tp.UseVisualStyleBackColor = True
        ' Label1
        Label1.AutoSize = True
        Label1.Location = New Point(4, 6)
        Label1.Name = "Label1"
        Label1.TabIndex = 4001
        Label1.Text = "新群組編號"
        ' 新群組編號_tb
        新群組編號_tb.Location = New Point(100, 2)
        新群組編號_tb.Name = "新群組編號_tb"
        新群組編號_tb.Size = New Size(160, 23)
        新群組編號_tb.TabIndex = 4002
        ' Label2
        Label2.AutoSize = True
        Label2.Location = New Point(4, 34)
        Label2.Name = "Label2"
        Label2.TabIndex = 4003
        Label2.Text = "繁體中文"
        ' Label3
        Label3.AutoSize = True
        Label3.Location = New Point(4, 61)
        Label3.Name = "Label3"
        Label3.TabIndex = 4004
        Label3.Text = "English"
        ' Label4
        Label4.AutoSize = True
        Label4.Location = New Point(4, 88)
        Label4.Name = "Label4"
        Label4.TabIndex = 4005
        Label4.Text = "Indonesian"
        ' Panel3 holds the level texts CA/CB/CC under the DA/DB/DC lists; Load sends it to the back
        ' Panel3
        Panel3.Controls.Add(CA_1)
        Panel3.Controls.Add(CA_2)
        Panel3.Controls.Add(CA_3)
        Panel3.Controls.Add(CA_4)
        Panel3.Controls.Add(CA_5)
        Panel3.Controls.Add(CB_1)
        Panel3.Controls.Add(CB_2)
        Panel3.Controls.Add(CB_3)
        Panel3.Controls.Add(CB_4)
        Panel3.Controls.Add(CB_5)
        Panel3.Controls.Add(CC_1)
        Panel3.Controls.Add(CC_2)
        Panel3.Controls.Add(CC_3)
        Panel3.Controls.Add(CC_4)
        Panel3.Controls.Add(CC_5)
        Panel3.Location = New Point(100, 30)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(825, 80)
        Panel3.TabIndex = 4006
        ' CA_1
        CA_1.Location = New Point(0, 0)
        CA_1.Name = "CA_1"
        CA_1.Size = New Size(160, 23)
        CA_1.TabIndex = 4007
        ' CA_2
        CA_2.Location = New Point(165, 0)
        CA_2.Name = "CA_2"
        CA_2.Size = New Size(160, 23)
        CA_2.TabIndex = 4008
        ' CA_3
        CA_3.Location = New Point(330, 0)
        CA_3.Name = "CA_3"
        CA_3.Size = New Size(160, 23)
        CA_3.TabIndex = 4009
        ' CA_4
        CA_4.Location = New Point(495, 0)
        CA_4.Name = "CA_4"
        CA_4.Size = New Size(160, 23)
        CA_4.TabIndex = 4010
        ' CA_5
        CA_5.Location = New Point(660, 0)
        CA_5.Name = "CA_5"
        CA_5.Size = New Size(160, 23)
        CA_5.TabIndex = 4011
        ' CB_1
        CB_1.Location = New Point(0, 27)
        CB_1.Name = "CB_1"
        CB_1.Size = New Size(160, 23)
        CB_1.TabIndex = 4012
        ' CB_2
        CB_2.Location = New Point(165, 27)
        CB_2.Name = "CB_2"
        CB_2.Size = New Size(160, 23)
        CB_2.TabIndex = 4013
        ' CB_3
        CB_3.Location = New Point(330, 27)
        CB_3.Name = "CB_3"
        CB_3.Size = New Size(160, 23)
        CB_3.TabIndex = 4014
        ' CB_4
        CB_4.Location = New Point(495, 27)
        CB_4.Name = "CB_4"
        CB_4.Size = New Size(160, 23)
        CB_4.TabIndex = 4015
        ' CB_5
        CB_5.Location = New Point(660, 27)
        CB_5.Name = "CB_5"
        CB_5.Size = New Size(160, 23)
        CB_5.TabIndex = 4016
        ' CC_1
        CC_1.Location = New Point(0, 54)
        CC_1.Name = "CC_1"
        CC_1.Size = New Size(160, 23)
        CC_1.TabIndex = 4017
        ' CC_2
        CC_2.Location = New Point(165, 54)
        CC_2.Name = "CC_2"
        CC_2.Size = New Size(160, 23)
        CC_2.TabIndex = 4018
        ' CC_3
        CC_3.Location = New Point(330, 54)
        CC_3.Name = "CC_3"
        CC_3.Size = New Size(160, 23)
        CC_3.TabIndex = 4019
        ' CC_4
        CC_4.Location = New Point(495, 54)
        CC_4.Name = "CC_4"
        CC_4.Size = New Size(160, 23)
        CC_4.TabIndex = 4020
        ' CC_5
        CC_5.Location = New Point(660, 54)
        CC_5.Name = "CC_5"
        CC_5.Size = New Size(160, 23)
        CC_5.TabIndex = 4021
        ' DA_1
        DA_1.FormattingEnabled = True
        DA_1.Location = New Point(100, 30)
        DA_1.Name = "DA_1"
        DA_1.Size = New Size(160, 24)
        DA_1.TabIndex = 4022
        ' DA_2
        DA_2.FormattingEnabled = True
        DA_2.Location = New Point(265, 30)
        DA_2.Name = "DA_2"
        DA_2.Size = New Size(160, 24)
        DA_2.TabIndex = 4023
        ' DA_3
        DA_3.FormattingEnabled = True
        DA_3.Location = New Point(430, 30)
        DA_3.Name = "DA_3"
        DA_3.Size = New Size(160, 24)
        DA_3.TabIndex = 4024
        ' DA_4
        DA_4.FormattingEnabled = True
        DA_4.Location = New Point(595, 30)
        DA_4.Name = "DA_4"
        DA_4.Size = New Size(160, 24)
        DA_4.TabIndex = 4025
        ' DA_5
        DA_5.FormattingEnabled = True
        DA_5.Location = New Point(760, 30)
        DA_5.Name = "DA_5"
        DA_5.Size = New Size(160, 24)
        DA_5.TabIndex = 4026
        ' DB_1
        DB_1.FormattingEnabled = True
        DB_1.Location = New Point(100, 57)
        DB_1.Name = "DB_1"
        DB_1.Size = New Size(160, 24)
        DB_1.TabIndex = 4027
        ' DB_2
        DB_2.FormattingEnabled = True
        DB_2.Location = New Point(265, 57)
        DB_2.Name = "DB_2"
        DB_2.Size = New Size(160, 24)
        DB_2.TabIndex = 4028
        ' DB_3
        DB_3.FormattingEnabled = True
        DB_3.Location = New Point(430, 57)
        DB_3.Name = "DB_3"
        DB_3.Size = New Size(160, 24)
        DB_3.TabIndex = 4029
        ' DB_4
        DB_4.FormattingEnabled = True
        DB_4.Location = New Point(595, 57)
        DB_4.Name = "DB_4"
        DB_4.Size = New Size(160, 24)
        DB_4.TabIndex = 4030
        ' DB_5
        DB_5.FormattingEnabled = True
        DB_5.Location = New Point(760, 57)
        DB_5.Name = "DB_5"
        DB_5.Size = New Size(160, 24)
        DB_5.TabIndex = 4031
        ' DC_1
        DC_1.FormattingEnabled = True
        DC_1.Location = New Point(100, 84)
        DC_1.Name = "DC_1"
        DC_1.Size = New Size(160, 24)
        DC_1.TabIndex = 4032
        ' DC_2
        DC_2.FormattingEnabled = True
        DC_2.Location = New Point(265, 84)
        DC_2.Name = "DC_2"
        DC_2.Size = New Size(160, 24)
        DC_2.TabIndex = 4033
        ' DC_3
        DC_3.FormattingEnabled = True
        DC_3.Location = New Point(430, 84)
        DC_3.Name = "DC_3"
        DC_3.Size = New Size(160, 24)
        DC_3.TabIndex = 4034
        ' DC_4
        DC_4.FormattingEnabled = True
        DC_4.Location = New Point(595, 84)
        DC_4.Name = "DC_4"
        DC_4.Size = New Size(160, 24)
        DC_4.TabIndex = 4035
        ' DC_5
        DC_5.FormattingEnabled = True
        DC_5.Location = New Point(760, 84)
        DC_5.Name = "DC_5"
        DC_5.Size = New Size(160, 24)
        DC_5.TabIndex = 4036
        ' 刷新_bt
        刷新_bt.Location = New Point(935, 26)
        刷新_bt.Name = "刷新_bt"
        刷新_bt.Size = New Size(90, 30)
        刷新_bt.TabIndex = 4037
        刷新_bt.Text = "刷新 (NA)"
        刷新_bt.UseVisualStyleBackColor = True
        ' 重讀_bt
        重讀_bt.Location = New Point(1029, 26)
        重讀_bt.Name = "重讀_bt"
        重讀_bt.Size = New Size(90, 30)
        重讀_bt.TabIndex = 4038
        重讀_bt.Text = "重讀"
        重讀_bt.UseVisualStyleBackColor = True
        ' 新增_bt
        新增_bt.ForeColor = Color.DarkGreen
        新增_bt.Location = New Point(935, 60)
        新增_bt.Name = "新增_bt"
        新增_bt.Size = New Size(90, 30)
        新增_bt.TabIndex = 4039
        新增_bt.Text = "新增"
        新增_bt.UseVisualStyleBackColor = True
        ' 修改_bt
        修改_bt.ForeColor = Color.Blue
        修改_bt.Location = New Point(1029, 60)
        修改_bt.Name = "修改_bt"
        修改_bt.Size = New Size(90, 30)
        修改_bt.TabIndex = 4040
        修改_bt.Text = "修改"
        修改_bt.UseVisualStyleBackColor = True
        ' 刪除_bt
        刪除_bt.ForeColor = Color.Red
        刪除_bt.Location = New Point(1123, 60)
        刪除_bt.Name = "刪除_bt"
        刪除_bt.Size = New Size(90, 30)
        刪除_bt.TabIndex = 4041
        刪除_bt.Text = "刪除"
        刪除_bt.UseVisualStyleBackColor = True
        ' 一般模式_cb
        一般模式_cb.AutoSize = True
        一般模式_cb.Checked = True
        一般模式_cb.CheckState = CheckState.Checked
        一般模式_cb.Location = New Point(1230, 34)
        一般模式_cb.Name = "一般模式_cb"
        一般模式_cb.TabIndex = 4042
        一般模式_cb.Text = "一般模式"
        一般模式_cb.UseVisualStyleBackColor = True
        ' 編輯模式_cb
        編輯模式_cb.AutoSize = True
        編輯模式_cb.Location = New Point(1320, 34)
        編輯模式_cb.Name = "編輯模式_cb"
        編輯模式_cb.TabIndex = 4043
        編輯模式_cb.Text = "編輯模式"
        編輯模式_cb.UseVisualStyleBackColor = True
        ' 編輯狀態_ch
        編輯狀態_ch.AutoSize = True
        編輯狀態_ch.Location = New Point(1410, 34)
        編輯狀態_ch.Name = "編輯狀態_ch"
        編輯狀態_ch.TabIndex = 4044
        編輯狀態_ch.Text = "編輯狀態"
        編輯狀態_ch.UseVisualStyleBackColor = True
        ' 存檔_新群_bt
        存檔_新群_bt.Location = New Point(1500, 26)
        存檔_新群_bt.Name = "存檔_新群_bt"
        存檔_新群_bt.Size = New Size(100, 30)
        存檔_新群_bt.TabIndex = 4045
        存檔_新群_bt.Text = "存檔"
        存檔_新群_bt.UseVisualStyleBackColor = True
        ' 新群組_dgv
        DataGridViewCellStyle151.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        新群組_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle151
        新群組_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        新群組_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        新群組_dgv.BackgroundColor = Color.White
        新群組_dgv.BorderStyle = BorderStyle.Fixed3D
        新群組_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        新群組_dgv.Location = New Point(2, 116)
        新群組_dgv.Name = "新群組_dgv"
        新群組_dgv.Size = New Size(923, 811)
        新群組_dgv.TabIndex = 4046
        新群組_dgv.RowHeadersWidth = 5
        新群組_dgv.RowTemplate.Height = 24
        ' 新群組_物料_dgv
        DataGridViewCellStyle152.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        新群組_物料_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle152
        新群組_物料_dgv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        新群組_物料_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        新群組_物料_dgv.BackgroundColor = Color.White
        新群組_物料_dgv.BorderStyle = BorderStyle.Fixed3D
        新群組_物料_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        新群組_物料_dgv.Location = New Point(930, 116)
        新群組_物料_dgv.Name = "新群組_物料_dgv"
        新群組_物料_dgv.Size = New Size(690, 811)
        新群組_物料_dgv.TabIndex = 4047
        新群組_物料_dgv.RowHeadersWidth = 5
        新群組_物料_dgv.RowTemplate.Height = 24
        ' 物料圖2_pb
        物料圖2_pb.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        物料圖2_pb.BorderStyle = BorderStyle.FixedSingle
        物料圖2_pb.Location = New Point(1624, 116)
        物料圖2_pb.Name = "物料圖2_pb"
        物料圖2_pb.Size = New Size(270, 270)
        物料圖2_pb.TabIndex = 4048
        物料圖2_pb.SizeMode = PictureBoxSizeMode.Zoom
        物料圖2_pb.TabStop = False
        ' 物料規格批量複製_tp
        物料規格批量複製_tp.BorderStyle = BorderStyle.Fixed3D
        物料規格批量複製_tp.Controls.Add(物料規格批量複製_P)
        物料規格批量複製_tp.Controls.Add(Label24)
        物料規格批量複製_tp.Location = New Point(4, 28)
        物料規格批量複製_tp.Name = "物料規格批量複製_tp"
        物料規格批量複製_tp.Padding = New Padding(3)
        物料規格批量複製_tp.Size = New Size(1906, 939)
        物料規格批量複製_tp.TabIndex = 2
        物料規格批量複製_tp.Text = "物料規格批量複製"
        物料規格批量複製_tp.UseVisualStyleBackColor = True
        ' 物料群組_語言2_dgv
        DataGridViewCellStyle153.BackColor = Color.FromArgb(CByte(192), CByte(192), CByte(255))
        物料群組_語言2_dgv.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle153
        物料群組_語言2_dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        物料群組_語言2_dgv.BackgroundColor = Color.White
        物料群組_語言2_dgv.BorderStyle = BorderStyle.Fixed3D
        物料群組_語言2_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        物料群組_語言2_dgv.Location = New Point(1, 61)
        物料群組_語言2_dgv.Name = "物料群組_語言2_dgv"
        物料群組_語言2_dgv.Size = New Size(148, 423)
        物料群組_語言2_dgv.TabIndex = 4049
        物料群組_語言2_dgv.RowHeadersWidth = 5
        物料群組_語言2_dgv.RowTemplate.Height = 24
        ' 群組碼5_lb
        群組碼5_lb.AutoSize = True
        群組碼5_lb.Location = New Point(1250, 45)
        群組碼5_lb.Name = "群組碼5_lb"
        群組碼5_lb.TabIndex = 4050
        群組碼5_lb.Text = "群組碼"
        ' 群組碼5_tb
        群組碼5_tb.Location = New Point(1300, 41)
        群組碼5_tb.Name = "群組碼5_tb"
        群組碼5_tb.Size = New Size(200, 23)
        群組碼5_tb.TabIndex = 4051
        ' 全部選擇2_bt
        全部選擇2_bt.Location = New Point(1546, 0)
        全部選擇2_bt.Name = "全部選擇2_bt"
        全部選擇2_bt.Size = New Size(107, 40)
        全部選擇2_bt.TabIndex = 4052
        全部選擇2_bt.Text = "全部選擇"
        全部選擇2_bt.UseVisualStyleBackColor = True
        ' 全部取消2_bt
        全部取消2_bt.Location = New Point(1654, 0)
        全部取消2_bt.Name = "全部取消2_bt"
        全部取消2_bt.Size = New Size(107, 40)
        全部取消2_bt.TabIndex = 4053
        全部取消2_bt.Text = "全部取消"
        全部取消2_bt.UseVisualStyleBackColor = True
        ' 批量刪除_bt
        批量刪除_bt.ForeColor = Color.Red
        批量刪除_bt.Location = New Point(1762, 0)
        批量刪除_bt.Name = "批量刪除_bt"
        批量刪除_bt.Size = New Size(107, 40)
        批量刪除_bt.TabIndex = 4054
        批量刪除_bt.Text = "批量刪除"
        批量刪除_bt.UseVisualStyleBackColor = True
        ' 計算分流 (enabled in Shown; its Tick turns it off again and loads the lists and the SYSTEM report)
        計算分流.Interval = 100
        ' The grids whose queries carry a picture field get its image column under Mono too
        Mono圖片欄.補圖片欄(物料資訊1_dgv)
        Mono圖片欄.補圖片欄(物料資訊2_dgv)
        Mono圖片欄.補圖片欄(物料資訊3_dgv)
        Mono圖片欄.補圖片欄(物料資訊4_dgv)
        Mono圖片欄.補圖片欄(新群組_物料_dgv)
    End Sub
End Class

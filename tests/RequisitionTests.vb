Imports System.Drawing
Imports System.IO

''' <summary>
''' 請購單申請 and its CC208 notification through SQL_LINE / LINE_使用者管理表.
''' Materials, warehouse zones, BOMs, users and the CC208 content template are set up with Db
''' (data that other forms make; nothing in the program edits LINE_通知內容設定表); the rest goes through the form.
''' </summary>
Public Class RequisitionTests
    Private Const 群組 As String = "T7G1"
    Private Const 群組名 As String = "T7鋼筋材料"
    Private Const 原則 As String = "T7R1"
    Private Const 料號 As String = "T7R1-001"
    Private Const 倉名 As String = "T7工地"
    ''' <summary>
    ''' Shared across the class, so the seed rows are inserted only on the first call to 準備資料 in the
    ''' process and every later test reuses them.
    ''' </summary>
    Private Shared 已準備 As Boolean

    ''' <summary>
    ''' Builds a 4×4 PNG with one red pixel and returns its bytes. It is stored as the material
    ''' picture, so the picture box and the zoom window both have an image to show.
    ''' </summary>
    Private Shared Function 圖檔() As Byte()
        ' ToArray copies the stream's contents before End Using disposes the bitmap and the
        ' stream, so the returned array outlives both.
        Using b As New Bitmap(4, 4), m As New MemoryStream()
            b.SetPixel(1, 1, Color.Red)
            b.Save(m, Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Seeds rows in dependency order. First the group, rule, picture, spec header and spec rows,
    ''' then stock, zones and rights, then a level-07 user and a three-line BOM in the project
    ''' database. Each test that needs this data reaches it through 開啟.
    ''' </summary>
    Private Shared Sub 準備資料()
        If 已準備 Then Return
        Db.Query("INSERT INTO 物料群組 (群組碼, 版本) VALUES (@p0, '1')", 群組)
        Db.Query("INSERT INTO 物料群組轉語言 (群組碼, 語言, 主項, 群組) VALUES (@p0, N'繁體中文', N'建築', @p1)", 群組, 群組名)
        Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES (@p0, @p1, N'T7測試鋼筋', N'支')", 群組, 原則)
        Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (@p0, @p1, N'繁體中文', N'T7測試鋼筋')", 群組, 原則)
        Db.Query("INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) VALUES ('PG00000000', @p0, @p1, '1', @p2)", 群組, 原則, 圖檔())
        Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES (@p0, @p1, N'T7測試鋼筋', 'SQLB03', 'T7H')", 群組, 原則)
        ' Only A1 to A3 get labels (長, 徑, 材). These become the spec grid's header text and the
        ' "長=6M、徑=D13、材=SD280" text that the detailed layout shows at the end.
        Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES ('T7H', N'繁體中文', N'長', N'徑', N'材', '', '', '', '', '')")
        ' Two spec rows, each as part number, 排序, A1, A2. T7R1-001 sorts first with 6M/D13, so
        ' clicking spec row 0 always picks it. T7R1-002 sorts second with 9M/D16, and its D16 is
        ' the keyword the search test types.
        For Each r In {({料號, "1", "6M", "D13"}), ({"T7R1-002", "2", "9M", "D16"})}
            ' All spec rows share A3 = SD280, minimum 0 and maximum 100. With the stock movement
            ' below (30 in, 5 out), the form shows 100 maximum, 25 on hand and 100 − 25 = 75 still
            ' requestable.
            Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, 排序, A1, A2, A3, A4, A5, A6, A7, A8, 最低庫存量, 最高庫存量) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'SD280', '', '', '', '', '', 0, 100)", r(0), 群組, 原則, r(1), r(2), r(3))
        Next
        ' serials in the program's own forms (WH + 9 digits, PG + 8 digits), lowest, so the next ones issued stay right
        Db.Query("INSERT INTO 倉儲明細表 (資料流水號, 料號, 入庫, 出庫) VALUES ('WH000000000', @p0, 30, 5)", 料號)
        ' Two active zones (CXL = 0) at levels 1 and 2. 開啟 sizes its pick-list answer by counting
        ' active zones, so adding zones here can switch which list kind it answers.
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES ('1', 'T7W01', @p0, 0)", 倉名)
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES ('2', 'T7W02', N'T7倉庫二', 0)")
        ' the lists join the applicant's job title with the viewer's cross-department rights
        If CInt(Db.Scalar("SELECT COUNT(*) FROM 系統跨部門權限表 WHERE 姓名 = N'系統管理員' AND 職稱 = N'系統管理員'")) = 0 Then
            Db.Query("INSERT INTO 系統跨部門權限表 (姓名, 帳號, 職稱, 時效, 授權) VALUES (N'系統管理員', 'admin', N'系統管理員', '', 1)")
        End If
        ' Gives the admin rights over the title T7職員, which both T7員工 and T7無級別 hold. Their
        ' requisitions can then appear in the admin's lists.
        Db.Query("INSERT INTO 系統跨部門權限表 (姓名, 帳號, 職稱, 時效, 授權) VALUES (N'系統管理員', 'admin', N'T7職員', '', 1)")
        ' Level '07' puts T7員工 above level 5, so requisitions with this applicant stay pending
        ' after 送出.
        Db.Query("INSERT INTO 使用者權限管理表 (姓名, 帳號, 密碼, 職稱, 級別, CC63) VALUES (N'T7員工', 't7', 't7', N'T7職員', '07', 0)")
        ' codes in the program's own forms that sort below the ones it issues (BNnnnn, BOM/BOW + 8 digits)
        Db.QueryIn("FENRADEX-PROJECT-SYS", "INSERT INTO 工程項目BOM表群組碼 (群組碼, 中文名稱, 英文名稱, 印尼文名稱) VALUES ('BN0000', N'T7測試群組', 'T7', 'T7')")
        Db.QueryIn("FENRADEX-PROJECT-SYS", "INSERT INTO 工程項目BOM表控制 (流水號, 群組碼, 項目) VALUES ('BOL00000001', 'BN0000', N'T7測試BOM')")
        ' The title line has an empty part number and quantity 0. The BOM test expects it to be
        ' skipped, leaving two requisition lines.
        Db.QueryIn("FENRADEX-PROJECT-SYS", "INSERT INTO 工程項目BOM表明細 (明細流水, 流水號, 排序, 項1, 項2, 項目, 料號, 數量, 單位) VALUES ('BOV00000001', 'BOL00000001', '1', '1', '0', N'標題', '', 0, '')")
        ' Quantities 2 and 5 on these two lines become 6 and 15 under the multiplier 3 used in the
        ' BOM test.
        Db.QueryIn("FENRADEX-PROJECT-SYS", "INSERT INTO 工程項目BOM表明細 (明細流水, 流水號, 排序, 項1, 項2, 項目, 料號, 數量, 單位) VALUES ('BOV00000002', 'BOL00000001', '2', '1', '1', N'鋼筋', @p0, 2, N'支')", 料號)
        Db.QueryIn("FENRADEX-PROJECT-SYS", "INSERT INTO 工程項目BOM表明細 (明細流水, 流水號, 排序, 項1, 項2, 項目, 料號, 數量, 單位) VALUES ('BOV00000003', 'BOL00000001', '3', '1', '2', N'鋼筋2', 'T7R1-002', 5, N'支')")
        已準備 = True
    End Sub

    ''' <summary>Answers the next pick list (下拉清單_2 for short lists, _1 for long ones) with the given entry.</summary>
    Private Shared Sub 選(項數 As Integer, 值 As String)
        ' Lists under 23 entries are answered as a 下拉清單_2 button clicked by its text. Longer ones
        ' are answered by selecting the entry in 下拉清單_1's list box and pressing 確定_bt. The handler
        ' is registered ahead of time, so callers invoke 選 before raising the click that opens the
        ' list. First throws when no entry matches 值.
        If 項數 < 23 Then
            Ui.WhenShown(Of 下拉清單_2)(Sub(f) f.清單_flp.Controls.OfType(Of Button)().First(Function(b) b.Text = 值).PerformClick())
        Else
            Ui.WhenShown(Of 下拉清單_1)(Sub(f)
                                        f.清單_lb.SelectedItem = 值
                                        f.確定_bt.PerformClick()
                                    End Sub)
        End If
    End Sub

    ''' <summary>Logs in, opens the form from the menu and answers the warehouse pick list its start-up opens.</summary>
    Private Shared Function 開啟() As 請購單申請
        ' Order matters here. The warehouse pick-list answer must be registered before OpenMenu
        ' because the form shows that list while starting up. The wait ends when 等待_lb hides;
        ' otherwise the exception carries every Ui message joined by " | ".
        Session.LoginAsAdmin()
        準備資料()
        選(CInt(Db.Scalar("SELECT COUNT(*) FROM 倉儲分區控制表 WHERE CXL = 0")), 倉名)
        Session.OpenMenu("請購單申請")
        Dim f = Ui.Run(Function() Ui.Forms.請購單申請)
        If Not Ui.WaitFor(Function() Not f.等待_lb.Visible) Then Throw New Exception("請購單申請 did not load: " & String.Join(" | ", Ui.Messages))
        Return f
    End Function

    ''' <summary>Browses to the material and picks its first spec row T7R1-001.</summary>
    Private Shared Sub 選物料(f As 請購單申請)
        ' The combo's item count chooses which list kind 選 answers. Raising OnClick opens the
        ' list, and Pump(200) lets the form fill 物料清單1_dgv before it is read.
        Ui.Run(Sub() 選(f.新群組1_cb.Items.Count, 群組名))
        Ui.Run(Sub() Ui.Raise(f.新群組1_cb, "OnClick", EventArgs.Empty))
        Ui.Pump(200)
        Ui.Run(Sub()
                   ' Locates the T7R1 row among whatever other rules are listed and clicks its 品名
                   ' to load the specs. It then clicks spec row 0, which is T7R1-001 because of
                   ' its 排序 of 1.
                   Dim r = f.物料清單1_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells("料號原則").Value.ToString = 原則).Index
                   Ui.ClickCell(f.物料清單1_dgv, r, "品名")
                   Ui.ClickCell(f.物料規格1_dgv, 0, "Nomor_Bagian")
               End Sub)
    End Sub

    ''' <summary>The need date as a user sets it: a press on the picker shows it a week past the application date.</summary>
    Private Shared Sub 選需求日期(f As 請購單申請)
        Ui.Run(Sub() Ui.Raise(f.需求日期_dtp, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
    End Sub

    ''' <summary>A new requisition holding the picked material as line 01 through 新增1_bt, its quantity typed into
    ''' 申請數 (the NumericUpDown's text box); returns its number.</summary>
    Private Shared Function 新請購單(f As 請購單申請, Optional 數量 As Integer = 3) As String
        選物料(f)
        選需求日期(f)
        ' Single throws unless the NumericUpDown holds exactly one TextBox. 新增1_bt creates the
        ' requisition when none is open, so 請購單號_tb holds the new number afterwards.
        Return Ui.Run(Function()
                          f.申請數1_nud.Controls.OfType(Of TextBox)().Single().Text = CStr(數量)
                          f.新增1_bt.PerformClick()
                          Return f.請購單號_tb.Text
                      End Function)
    End Function

    ''' <summary>
    ''' Turns each line into 項次|料號|數量|備註, with the quantity formatted "0", in 項次 order. For example,
    ''' quantity 3 with no remark gives "01|T7R1-001|3|".
    ''' </summary>
    Private Shared Function 明細(單號 As String) As String()
        Dim t = Db.Query("SELECT 項次, 料號, 數量, 備註 FROM 請購單明細表 WHERE 請購單號 = @p0 ORDER BY 項次", 單號)
        Return t.Rows.Cast(Of DataRow)().Select(Function(x) CStr(x(0) & "|" & x(1) & "|" & CDec(x(2)).ToString("0") & "|" & x(3))).ToArray()
    End Function

    <Fact>
    Public Sub Browse_by_main_item_and_group()
        Dim f = 開啟()
        ' the form opens on the first group, filtered by its code
        Ui.Run(Sub() Assert.Equal(Db.Scalar("SELECT 群組碼 FROM 物料群組轉語言 WHERE 群組 = @p0", f.新群組1_cb.Items(0)), f.群組碼_tb.Text))
        Ui.Run(Sub()
                   選(f.新群組1_cb.Items.Count, 群組名)
                   Ui.Raise(f.新群組1_cb, "OnClick", EventArgs.Empty)
               End Sub)
        Ui.Pump(200)
        Ui.Run(Sub()
                   Assert.Equal(群組, f.群組編碼_cb.Text)
                   Assert.Equal({"T7測試鋼筋"}, f.物料清單1_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells("品名").Value.ToString).ToArray())
                   ' another main item lists only its own groups and clears the material grid
                   f.主項目_cb.SelectedIndex = 2
                   Assert.DoesNotContain(群組名, f.新群組1_cb.Items.Cast(Of Object).Select(Function(x) x.ToString))
                   f.主項目_cb.SelectedIndex = 8
                   Assert.DoesNotContain(群組名, f.新群組1_cb.Items.Cast(Of Object).Select(Function(x) x.ToString))
                   Assert.Null(f.物料清單1_dgv.DataSource)
               End Sub)
    End Sub

    <Fact>
    Public Sub Keyword_search()
        Dim f = 開啟()
        ' The search button takes its keyword from the queued input. Among rules starting with T7,
        ' exactly T7R1 must be listed, since only its second spec row carries D16.
        Ui.Inputs.Enqueue("D16")
        Ui.Run(Sub() f.搜尋1_bt.PerformClick())
        Ui.Run(Sub()
                   Assert.Equal({原則}, f.物料清單1_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells("料號原則").Value.ToString).Where(Function(x) x.StartsWith("T7")).ToArray())
                   ' After the grid is cleared, 關鍵字_bt must refill it with T7R1 without another
                   ' input being queued.
                   f.物料清單1_dgv.DataSource = Nothing
                   f.關鍵字_bt.PerformClick()
                   Assert.Contains(原則, f.物料清單1_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells("料號原則").Value.ToString))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pick_material_shows_specs_picture_and_stock()
        Dim f = 開啟()
        選物料(f)
        Ui.Run(Sub()
                   ' Spec rows come in 排序 order. Column 4's header is the A1 label 長 from 規格庫抬頭.
                   Assert.Equal({料號, "T7R1-002"}, f.物料規格1_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells("Nomor_Bagian").Value.ToString).ToArray())
                   Assert.Equal("長", f.物料規格1_dgv.Columns(4).HeaderText)
                   Assert.NotNull(f.物料圖1_pb.Image)
                   Assert.Equal(料號, f.料號1_tb.Text)
                   Assert.Equal({"100", "25", "75"}, {f.最大庫存量1_tb.Text, f.庫存量1_tb.Text, f.可申請1_tb.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub Warehouse_and_need_date()
        Dim f = 開啟()
        Ui.Run(Sub()
                   ' The form starts on the zone answered in 開啟, shown with its code and level.
                   ' Picking T7倉庫二 must switch the code and level to T7W02 and 2.
                   Assert.Equal({倉名, "T7W01", "1"}, {f.指定倉庫_cb.Text, f.倉庫編號_tb.Text, f.倉庫級別_tb.Text})
                   選(f.指定倉庫_cb.Items.Count, "T7倉庫二")
                   Ui.Raise(f.指定倉庫_cb, "OnClick", EventArgs.Empty)
               End Sub)
        Ui.Pump(200)
        選需求日期(f)
        Ui.Run(Sub()
                   Assert.Equal({"T7倉庫二", "T7W02", "2"}, {f.指定倉庫_cb.Text, f.倉庫編號_tb.Text, f.倉庫級別_tb.Text})
                   Assert.Equal(f.申請日期_dtp.Value.Date.AddDays(7), f.需求日期_dtp.Value.Date)
                   Assert.Equal(DateTimePickerFormat.Short, f.需求日期_dtp.Format)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_requisition_takes_the_first_free_number()
        Dim f = 開啟()
        Dim 前綴 = "CR-" & Format(Today, "yyyyMMdd") & "-"
        Dim n = 1
        ' Finds the first unused CR-yyyyMMdd-nnn number for today. For example, if 001 and 002
        ' exist, n stops at 3; 003 and 005 are then inserted and 004 is expected.
        Do While Db.Query("SELECT 1 FROM 請購單控制表 WHERE 請購單號 = @p0", 前綴 & n.ToString("000")).Rows.Count > 0 : n += 1 : Loop
        ' n and n+2 are taken, so n+1 is the first free number
        For Each k In {n, n + 2}
            Db.Query("INSERT INTO 請購單控制表 (請購單號, 申請人, 核准人) VALUES (@p0, N'T7員工', N'作廢T7')", 前綴 & k.ToString("000"))
        Next
        選需求日期(f)
        Dim 單號 = Ui.Run(Function()
                            f.開立建築物料請購單_bt.PerformClick()
                            Return f.請購單號_tb.Text
                        End Function)
        Assert.Equal(前綴 & (n + 1).ToString("000"), 單號)
        ' The opened requisition records the admin as applicant, an empty approver and contract
        ' NA.
        Dim r = Db.Query("SELECT 申請人, 核准人, 合約號 FROM 請購單控制表 WHERE 請購單號 = @p0", 單號).Rows(0)
        Assert.Equal({"系統管理員", "", "NA"}, {r(0), r(1), r(2)})
        Ui.Run(Sub() Assert.Equal("系統管理員", f.申請人_tb.Text))
    End Sub

    <Fact>
    Public Sub Add_the_picked_material_as_a_line_and_its_mistakes()
        Dim f = 開啟()
        選需求日期(f)
        ' Without a picked material, 新增1_bt only reports the error and opens no requisition.
        Ui.Run(Sub() f.新增1_bt.PerformClick())
        Assert.Equal("沒有選擇資料!!", Ui.LastMessage())
        Ui.Run(Sub() Assert.Equal("", f.請購單號_tb.Text))
        Dim 單號 = 新請購單(f, 3)
        Assert.Equal("新增完成，資料已在請購單上!!", Ui.LastMessage())
        Assert.Equal({"01|T7R1-001|3|"}, 明細(單號))
        Ui.Run(Sub()
                   Assert.Equal(1, f.請購明細_dgv.Rows.Count)
                   ' Spec row 1 (T7R1-002) with quantity 0 is rejected, and the saved requisition
                   ' keeps its single line.
                   Ui.ClickCell(f.物料規格1_dgv, 1, "Nomor_Bagian")
                   f.申請數1_nud.Value = 0
                   f.新增1_bt.PerformClick()
               End Sub)
        Assert.Equal("沒有填寫申請數量!!", Ui.LastMessage())
        Assert.Equal(1, 明細(單號).Length)
        ' after 送出, the next request opened in the same form takes lines again
        Ui.Run(Sub() f.送出_bt.PerformClick())
        Dim 下一張 = Ui.Run(Function()
                             f.開立建築物料請購單_bt.PerformClick()
                             f.申請數1_nud.Value = 2
                             f.新增1_bt.PerformClick()
                             Return f.請購單號_tb.Text
                         End Function)
        Assert.NotEqual(單號, 下一張)
        Assert.Equal({"01|T7R1-002|2|"}, 明細(下一張))
    End Sub

    <Fact>
    Public Sub Add_the_ticked_BOM_lines_times_the_multiplier()
        Dim f = 開啟()
        選需求日期(f)
        Ui.Run(Sub()
                   ' Tab 1 holds the BOM browser. The BOM group is picked and opened like the
                   ' material group, and Pump(200) lets the control grid fill.
                   f.TabControl1.SelectedIndex = 1
                   選(f.群組碼中1_cb.Items.Count, "T7測試群組")
                   Ui.Raise(f.群組碼中1_cb, "OnClick", EventArgs.Empty)
               End Sub)
        Ui.Pump(200)
        Ui.Run(Sub()
                   Dim r = f.BOM表控制1_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells("項目").Value.ToString = "T7測試BOM").Index
                   Ui.ClickCell(f.BOM表控制1_dgv, r, "項目")
                   ' All three detail lines are listed, including the title line, before 全部選擇_bt
                   ' ticks them.
                   Assert.Equal(3, f.BOM表明細1_dgv.Rows.Count)
                   f.全部選擇_bt.PerformClick()
               End Sub)
        ' 新增資料1_bt opens the multiplier dialog, so its answer is registered first. Each ticked
        ' line's quantity is multiplied by 3.
        Ui.WhenShown(Of BOM表請購數量)(Sub(d)
                                       d.NUD1.Value = 3
                                       d.送出_bt.PerformClick()
                                   End Sub)
        Dim 單號 = Ui.Run(Function()
                            f.新增資料1_bt.PerformClick()
                            Return f.請購單號_tb.Text
                        End Function)
        ' the row without a part number is skipped; 2 and 5 each times 3
        Assert.Equal({"01|T7R1-001|6|", "02|T7R1-002|15|"}, 明細(單號))
        Ui.Run(Sub() Assert.Equal(2, f.請購明細_dgv.Rows.Count))
    End Sub

    <Fact>
    Public Sub Save_line_edits_and_the_need_date()
        Dim f = 開啟()
        Dim 單號 = 新請購單(f)
        Ui.Run(Sub()
                   ' Cells edited in the detail grid reach the database only through 申請完成_bt. That
                   ' button also stores the need date, which is checked as today + 7 in
                   ' yyyy/MM/dd.
                   f.請購明細_dgv.Rows(0).Cells("數量").Value = 8
                   f.請購明細_dgv.Rows(0).Cells("備註").Value = "T7備註"
                   f.申請完成_bt.PerformClick()
               End Sub)
        Assert.Equal({"01|T7R1-001|8|T7備註"}, 明細(單號))
        Assert.Equal(Format(Today.AddDays(7), "yyyy/MM/dd"), Db.Scalar("SELECT 需求日期 FROM 請購單控制表 WHERE 請購單號 = @p0", 單號))
    End Sub

    ''' <summary>
    ''' Like 已準備, this keeps the LINE receiver from being added more than once per process.
    ''' </summary>
    Private Shared LINE已加 As Boolean

    ''' <summary>
    ''' A LINE receiver with CC208 added through LINE_使用者管理表 (新增_bt). The code list and the CC208 text
    ''' template are set up with Db: nothing in the program edits LINE_權限一覽表 or LINE_通知內容設定表.
    ''' </summary>
    Private Shared Sub 加LINE使用者()
        If LINE已加 Then Return
        ' Both rows go to the TORRIDOR-SCADA database.
        Db.QueryIn("TORRIDOR-SCADA", "INSERT INTO LINE_權限一覽表 (權限代號, 權限名稱) VALUES ('CC208', N'WS-請購單送出通知')")
        ' The submit test expects the notice as 通知內容1, then the requisition number, then 通知內容2,
        ' ending in 二日內: "請購單 " & number & " 已送出，請於二日內".
        Db.QueryIn("TORRIDOR-SCADA", "INSERT INTO LINE_通知內容設定表 (權限代號, 通知格式, 變數位置, 通知內容1, 通知內容2, 通知內容3) VALUES ('CC208', 'T', 'A+X+B+Y', N'請購單 ', N' 已送出，請於', NULL)")
        Session.OpenMenu("LINE_使用者管理表")
        Ui.Run(Sub()
                   Dim l = Ui.Forms.LINE_使用者管理表
                   ' The receiver gets one token and two phone numbers with both channels ticked.
                   ' The submit test expects three queued rows: one Line row for the token and one
                   ' WhatsApp row per number.
                   l.姓名_tb.Text = "FENRADEX-系統通知(通用)"
                   l.token_tb.Text = "T7TOKEN"
                   l.電話號碼1_tb.Text = "T7-0911"
                   l.電話號碼2_tb.Text = "T7-0922"
                   l.Line_cb.Checked = True
                   l.WhatsApp_cb.Checked = True
                   ' CC208 must be ticked in 選擇 before 新增_bt. The assertion confirms the receiver
                   ' was saved by finding its token in the user list.
                   Dim r = l.LINE權限一覽_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells("權限代號").Value.ToString = "CC208")
                   r.Cells("選擇").Value = True
                   l.新增_bt.PerformClick()
                   Assert.Contains("T7TOKEN", l.LINE使用者清單_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells("token").Value.ToString))
                   l.Close()
               End Sub)
        LINE已加 = True
    End Sub

    <Fact>
    Public Sub Submit_auto_approves_level_5_and_below_and_queues_CC208()
        Dim f = 開啟()
        加LINE使用者()
        Dim 單號 = 新請購單(f)
        Ui.Run(Sub() f.送出_bt.PerformClick())
        ' The admin's submission is approved at once. 核准人 becomes the admin, and 核准日期 starts with
        ' today's yyyy/MM/dd followed by "-".
        Assert.Equal("您的權限大於5級，所以單據 [" & 單號 & "] 已自動核准完成。", Ui.LastMessage())
        Assert.Equal("系統管理員", Db.Scalar("SELECT 核准人 FROM 請購單控制表 WHERE 請購單號 = @p0", 單號))
        Assert.StartsWith(Date.Today.ToString("yyyy/MM/dd") & "-", CStr(Db.Scalar("SELECT 核准日期 FROM 請購單控制表 WHERE 請購單號 = @p0", 單號)))
        Ui.Run(Sub() Assert.Equal("", f.請購單號_tb.Text))
        ' Queue rows are found by the requisition number inside 發送內容 and ordered by app and then
        ' token. Line|T7TOKEN therefore comes first, then the two WhatsApp rows.
        Dim q = Db.QueryIn("TORRIDOR-SCADA", "SELECT 發送APP, token, 發送內容, 隨機碼 FROM LINE_通知設定表 WHERE 發送內容 LIKE @p0 ORDER BY 發送APP, token", "%" & 單號 & "%")
        Assert.Equal({"Line|T7TOKEN", "WhatsApp|T7-0911", "WhatsApp|T7-0922"}, q.Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0) & "|" & x(1))).ToArray())
        Assert.Equal("請購單 " & 單號 & " 已送出，請於二日內", q.Rows(0)(2))
        ' 隨機碼 must start with "FENRADEX-".
        Assert.StartsWith("FENRADEX-", CStr(q.Rows(0)(3)))
    End Sub

    <Fact>
    Public Sub Submit_by_an_applicant_above_level_5_waits_for_review()
        Dim f = 開啟()
        ' T7員工 is level 07; T7無級別 has the same title and no level, which waits for review as well.
        Db.Query("INSERT INTO 使用者權限管理表 (姓名, 帳號, 密碼, 職稱, 級別, CC63) VALUES (N'T7無級別', 't7lv', 't7lv', N'T7職員', '', 0)")
        For Each 申請 In {({"T7-LV7", "T7員工"}), ({"T7-LV0", "T7無級別"})}
            ' Each pending requisition is written directly, with an empty approver, 退單 0 and one
            ' line. After 重新整理_bt it must appear in 未核准1_dgv, and clicking it loads its applicant.
            Db.Query("INSERT INTO 請購單控制表 (請購單號, 申請人, 申請日期, 核准人, 核准日期, 需求日期, 合約號, 備註, 退單) VALUES (@p0, @p1, '2024/08/01', '', '', '', 'NA', '', 0)", 申請(0), 申請(1))
            Db.Query("INSERT INTO 請購單明細表 (請購單號, 項次, 群組碼, 群組原則, 料號, 品名, 規格, 單位, 數量, 用途, 備註) VALUES (@p3, '01', @p0, @p1, @p2, 'x', 'x', N'支', 4, 'T7W01', '')", 群組, 原則, 料號, 申請(0))
            Ui.Run(Sub()
                       f.重新整理_bt.PerformClick()
                       Dim r = f.未核准1_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells(0).Value.ToString = 申請(0)).Index
                       Ui.ClickCell(f.未核准1_dgv, r)
                       Assert.Equal(申請(1), f.申請人_tb.Text)
                   End Sub)
            選需求日期(f)
            Ui.Run(Sub() f.送出_bt.PerformClick())
            Assert.Equal("申請完成，請通知主管審核!!", Ui.LastMessage())
            ' Submission leaves 核准人 empty for both applicants.
            Assert.Equal("", Db.Scalar("SELECT 核准人 FROM 請購單控制表 WHERE 請購單號 = @p0", 申請(0)))
        Next
    End Sub

    <Fact>
    Public Sub Delete_a_requisition_only_with_YES()
        Dim f = 開啟()
        Dim 單號 = 新請購單(f)
        ' The typed confirmation is compared as exact text. "yes" keeps the requisition and its
        ' number; only "YES" removes both its control row and its lines and clears the number.
        Ui.Inputs.Enqueue("yes")
        Ui.Run(Sub() f.刪除_bt.PerformClick())
        Assert.Equal(1, 明細(單號).Length)
        Ui.Run(Sub() Assert.Equal(單號, f.請購單號_tb.Text))
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub() f.刪除_bt.PerformClick())
        Assert.Empty(明細(單號))
        Assert.Equal(0, Db.Query("SELECT 1 FROM 請購單控制表 WHERE 請購單號 = @p0", 單號).Rows.Count)
        Ui.Run(Sub() Assert.Equal("", f.請購單號_tb.Text))
    End Sub

    <Fact>
    Public Sub Delete_the_clicked_line_and_renumber()
        Dim f = 開啟()
        Dim 單號 = 新請購單(f)
        Ui.Run(Sub()
                   Ui.ClickCell(f.物料規格1_dgv, 1, "Nomor_Bagian")
                   f.申請數1_nud.Value = 2
                   f.新增1_bt.PerformClick()
                   ' Clicking a detail row loads its 項次, which chooses the line the delete button
                   ' removes.
                   Ui.ClickCell(f.請購明細_dgv, 0, "品名")
                   Assert.Equal("01", f.項次_tb.Text)
               End Sub)
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() f.刪除請購單上點選資料_bt.PerformClick())
        Assert.Equal({"01|T7R1-001|3|", "02|T7R1-002|2|"}, 明細(單號))
        Ui.Answers.Enqueue("Yes")
        Ui.Run(Sub() f.刪除請購單上點選資料_bt.PerformClick())
        Assert.Equal({"01|T7R1-002|2|"}, 明細(單號))
        Ui.Run(Sub() Assert.Equal("01", f.請購明細_dgv.Rows(0).Cells("項次").Value.ToString))
    End Sub

    <Fact>
    Public Sub Lists_by_state_with_their_lines()
        Dim f = 開啟()
        ' A voided requisition has 退單 1 and a reason. Clicking it in 作廢清單1_dgv shows the reason as
        ' the last message and loads its one line.
        Db.Query("INSERT INTO 請購單控制表 (請購單號, 申請人, 申請日期, 核准人, 核准日期, 需求日期, 合約號, 備註, 退單, 退單備註) VALUES ('T7-VOID', N'T7員工', '2024/08/01', N'作廢-T7', '', '', 'NA', '', 1, N'T7退回原因')")
        Db.Query("INSERT INTO 請購單明細表 (請購單號, 項次, 群組碼, 群組原則, 料號, 品名, 規格, 單位, 數量, 用途, 備註) VALUES ('T7-VOID', '01', @p0, @p1, @p2, 'x', 'x', N'支', 4, 'T7W01', '')", 群組, 原則, 料號)
        Dim 單號 = 新請購單(f)
        ' The admin's own submission is auto-approved, so it must be in 已核准1_dgv and absent from
        ' 未核准1_dgv.
        Ui.Run(Sub() f.送出_bt.PerformClick())
        Ui.Run(Sub()
                   f.已審核1_rb.PerformClick()
                   Assert.True(f.已核准1_dgv.Visible)
                   Ui.ClickCell(f.已核准1_dgv, f.已核准1_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells(0).Value.ToString = 單號).Index)
                   Assert.Equal(料號, f.請購明細_dgv.Rows(0).Cells("料號").Value.ToString)
                   f.已作廢1_rb.PerformClick()
                   Assert.True(f.作廢清單1_dgv.Visible)
                   Ui.ClickCell(f.作廢清單1_dgv, f.作廢清單1_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells(0).Value.ToString = "T7-VOID").Index)
                   Assert.Equal(1, f.請購明細_dgv.Rows.Count)
               End Sub)
        Assert.Equal("T7退回原因", Ui.LastMessage())
        Ui.Run(Sub()
                   f.未審核1_rb.PerformClick()
                   Assert.True(f.未核准1_dgv.Visible)
                   Assert.DoesNotContain(單號, f.未核准1_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(x) x.Cells(0).Value.ToString))
               End Sub)
    End Sub

    <Fact>
    Public Sub Copy_a_requisition_into_a_new_one()
        Dim f = 開啟()
        Dim 單號 = 新請購單(f)
        Ui.Run(Sub() f.送出_bt.PerformClick())
        Ui.Run(Sub()
                   f.已審核1_rb.PerformClick()
                   Ui.ClickCell(f.已核准1_dgv, f.已核准1_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells(0).Value.ToString = 單號).Index)
                   ' 合約號 is set to NA before copying. The "Yes" answer confirms the copy.
                   f.合約號_tb.Text = "NA"
               End Sub)
        Ui.Answers.Enqueue("Yes")
        Dim 新單號 = Ui.Run(Function()
                              f.複製_bt.PerformClick()
                              Return f.請購單號_tb.Text
                          End Function)
        Assert.Equal("單據複製完成，請在單據修改後點擊存檔按鈕!!", Ui.LastMessage())
        ' The copy gets a new number with the same lines, leaves the original's lines unchanged
        ' and starts with an empty approver.
        Assert.NotEqual(單號, 新單號)
        Assert.Equal({"01|T7R1-001|3|"}, 明細(新單號))
        Assert.Equal({"01|T7R1-001|3|"}, 明細(單號))
        Assert.Equal("", Db.Scalar("SELECT 核准人 FROM 請購單控制表 WHERE 請購單號 = @p0", 新單號))
    End Sub

    <Fact>
    Public Sub Picture_zoom_class_picker_and_layout_toggles()
        Dim f = 開啟()
        新請購單(f)
        Dim 放大 As Image = Nothing
        ' The zoom window's handler captures its image and closes it, so a non-null 放大 shows the
        ' window opened with a picture.
        Ui.WhenShown(Of 圖片放大視窗)(Sub(d)
                                     放大 = d.圖片_pb.Image
                                     d.Close()
                                 End Sub)
        Ui.Run(Sub() Ui.Raise(f.物料圖1_pb, "OnClick", EventArgs.Empty))
        Assert.NotNull(放大)
        Ui.Run(Sub() f.市構件_bt.PerformClick())
        ' The class picker is expected to show up in Ui.Messages as closed.
        Assert.Contains("closed 市構件分類", Ui.Messages)
        Ui.Run(Sub()
                   ' Ticking 大間距1_ch unticks the other two spacing boxes and sets the detail row
                   ' height to 75.
                   Ui.Raise(f.大間距1_ch, "OnClick", EventArgs.Empty)
                   Assert.Equal({False, False, True}, {f.小間距1_ch.Checked, f.中間距1_ch.Checked, f.大間距1_ch.Checked})
                   Assert.Equal(75, f.請購明細_dgv.Rows(0).Height)
                   Ui.Raise(f.詳細資料2_ch, "OnClick", EventArgs.Empty)
                   ' 詳細資料2_ch spells out the spec as label=value pairs joined by 、. The five empty
                   ' labels A4 to A8 do not appear.
                   Assert.Equal("長=6M、徑=D13、材=SD280", f.請購明細_dgv.Rows(0).Cells("規格").Value.ToString)
                   f.單據_bt.PerformClick()
                   ' 單據_bt moves 單據_p to child index 0, the front of its parent's z-order.
                   Assert.Equal(0, f.單據_p.Parent.Controls.GetChildIndex(f.單據_p))
               End Sub)
    End Sub

End Class

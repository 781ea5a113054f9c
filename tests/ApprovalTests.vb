Imports System.IO

''' <summary>
''' 請購單核准: the pending, approved and voided lists, a requisition's lines with headings and the
''' applicant, approve, void with a note, save, expedite, delete a line, print, picture zoom. The requisitions
''' themselves are written with SQL the way 請購單申請 writes them.
''' </summary>
Public Class ApprovalTests

    ''' <summary>
    ''' Shared by every test in the class, so the rows are inserted once per process. The flag is
    ''' set only after the last insert, so a throw part-way leaves it False and the next call starts
    ''' the seed again from the top.
    ''' </summary>
    Private Shared seeded As Boolean

    ''' <summary>Applicants of two job titles, a resigned one, a level-8 approver, two warehouses, one material.</summary>
    Private Shared Sub Seed()
        If seeded Then Return
        ' Db.Start is called before the first insert and, like the inserts, only until the seed
        ' has completed once.
        Db.Start()
        ' One parameterized insert is reused for each user: @p0..@p7 fill name, account,
        ' department, section, group, job title, level and CC63. The password and 處別 are fixed, so
        ' every seeded user logs in with p5 (see Login).
        Dim user = "INSERT INTO 使用者權限管理表 (姓名, 帳號, 密碼, 部門, 處別, 課別, 組別, 職稱, 密碼日期, 級別, CC63) VALUES (@p0, @p1, N'p5', @p2, N'NA', @p3, @p4, @p5, N'2099/01/01', @p6, @p7)"
        ' Applicant 甲 and the resigned applicant have job title P5工務, which the rights rows below
        ' grant. Applicant 乙 has P5業務, which no seeded rights row grants, so
        ' Who_sees_which_requisitions expects his requisitions hidden from the admin.
        Db.Query(user, "P5申請人甲", "p5a", "02.工務部", "021.工務課", "0211.一組", "P5工務", "09", 0)
        Db.Query(user, "P5申請人乙", "p5b", "03.業務部", "031.業務課", "0311.一組", "P5業務", "09", 0)
        ' The last argument, 1, is CC63. Who_sees_which_requisitions expects it to drop this
        ' applicant's approved requisition but keep his pending one.
        Db.Query(user, "P5離職人", "p5c", "02.工務部", "021.工務課", "0211.一組", "P5工務", "09", 1)
        ' Same title as 甲, but level 08 instead of 09; The_level_gate test expects approve and
        ' void to stay disabled for this user.
        Db.Query(user, "P5八級", "p5lv8", "02.工務部", "021.工務課", "0211.一組", "P5工務", "08", 0)
        ' The administrator and the level-8 user may see the requisitions of job title P5工務.
        Dim right = "INSERT INTO 系統跨部門權限表 (姓名, 帳號, 職稱, 時效, 授權) VALUES (@p0, @p1, N'P5工務', N'', 1)"
        Db.Query(right, "系統管理員", "admin")
        Db.Query(right, "P5八級", "p5lv8")
        ' Requisition lines store the warehouse code in 用途 and the form shows its name. So P5W01
        ' appears as P5一號倉, and choosing P5二號倉 on save is expected to write P5W02.
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES (N'A', N'P5W01', N'P5一號倉', 0)")
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES (N'B', N'P5W02', N'P5二號倉', 0)")
        ' The material goes into the code library, its language table, its info table (heading set
        ' P5H) and two spec rows. A_requisition_shows expects 規格 to pair the non-empty A1..A3
        ' values with the P5H headings: row 01 gives 直徑=10mm、長度=2M, and row 02 skips its empty 長度.
        Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES (N'P5G', N'P5G-001', N'P5鋼筋', N'支')")
        Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'P5G', N'P5G-001', N'繁體中文', N'P5鋼筋')")
        Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES (N'P5G', N'P5G-001', N'P5鋼筋', N'P5K', N'P5H')")
        Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (N'P5H', N'繁體中文', N'直徑', N'長度', N'材質', N'', N'', N'', N'', N'')")
        Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, A1, A2, A3) VALUES (N'P5G-001-01', N'P5G', N'P5G-001', N'10mm', N'2M', N'')")
        Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, A1, A2, A3) VALUES (N'P5G-001-02', N'P5G', N'P5G-001', N'13mm', N'', N'SD420')")
        ' 圖片流水號 PG00000000 sorts below every number 物料資料庫 issues (PG + 8 digits, the last one + 1).
        Using bmp As New Drawing.Bitmap(8, 8), ms As New MemoryStream()
            ' One red pixel on an 8x8 bitmap. Its PNG bytes become the picture of rule P5G-001,
            ' which A_lines_picture_opens_enlarged expects in 物料圖_pb and then in the zoom window.
            bmp.SetPixel(1, 1, Drawing.Color.Red)
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
            Db.Query("INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) VALUES (N'PG00000000', N'P5G', N'P5G-001', N'1', @p0)", ms.ToArray())
        End Using
        seeded = True
    End Sub

    ''' <summary>A requisition as 請購單申請 writes it (SQL_請購單控制表_新增, SQL_請購單明細表_新增): two lines to P5一號倉.</summary>
    Private Shared Sub NewRequisition(no As String, applicant As String, Optional approver As String = "")
        ' Seed runs first, so every requisition refers to users, warehouses and a material that
        ' exist.
        Seed()
        ' 核准人 comes from the caller. Empty means pending, a name means approved, and a name
        ' prefixed 作廢- is what the first test expects in the voided list. 加急 and 退單 are not
        ' written here.
        Db.Query("INSERT INTO 請購單控制表 (請購單號, 申請人, 申請日期, 核准人, 核准日期, 已採購, 已收貨, 採購單號, 合約號, 備註, 乙方, 甲方, 立約日, 序號, 需求日期) " &
                 "VALUES (@p0, @p1, N'2024/08/20-10:00:00', @p2, N'', N'0', N'0', N'', N'P5C01', N'P5單據備註', N'', N'', N'', N'', N'2024/08/30')", no, applicant, approver)
        ' Each line points at warehouse P5W01 through 用途 and at one spec row through 料號.
        Dim line = "INSERT INTO 請購單明細表 (請購單號, 品名, 規格, 備註, 數量, 單位, 用途, 項次, 群組碼, 群組原則, 料號) VALUES (@p0, N'P5鋼筋', N'', @p1, @p2, N'支', N'P5W01', @p3, N'P5G', N'P5G-001', @p4)"
        Db.Query(line, no, "急用", 10, "01", "P5G-001-01")
        Db.Query(line, no, "", 5, "02", "P5G-001-02")
    End Sub

    ''' <summary>
    ''' With no account, the administrator logs in. Otherwise a seeded account logs in with the
    ''' shared password p5 and the main form must become visible, with the collected messages as the
    ''' failure text.
    ''' </summary>
    Private Shared Sub Login(Optional account As String = Nothing)
        If account Is Nothing Then
            Session.LoginAsAdmin()
        Else
            Session.OpenLogin()
            Session.Login(account, "p5")
            Assert.True(Ui.Run(Function() Ui.Forms.FH_ERP_SYS.Visible), String.Join(" | ", Ui.Messages))
        End If
    End Sub

    Private Shared Function Form() As 請購單核准
        Return Ui.Forms.請購單核准
    End Function

    ''' <summary>Opens 請購單核准 from the main menu and waits for the lists its Shown loads.</summary>
    Private Shared Sub Open()
        Session.OpenMenu("請購單核准")
        ' Open counts as done once 作廢清單_dgv has a DataSource; if it never gets one, the messages
        ' the form raised become the failure text.
        Assert.True(Ui.WaitFor(Function() Form().作廢清單_dgv.DataSource IsNot Nothing), String.Join(" | ", Ui.Messages))
    End Sub

    ''' <summary>
    ''' A linear search on the first cell's text; -1 means the number is not listed, which the list
    ''' assertions rely on.
    ''' </summary>
    Private Shared Function RowOf(grid As DataGridView, no As String) As Integer
        For i = 0 To grid.Rows.Count - 1
            If grid.Rows(i).Cells(0).Value.ToString = no Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Clicks the requisition's row in the given list (default: pending).</summary>
    Private Shared Sub Pick(no As String, Optional approved As Boolean = False)
        ' The lookup and click run on the UI thread through Ui.Run. A missing row fails the test
        ' with the requisition number in the message.
        Ui.Run(Sub()
                   Dim grid = If(approved, Form().已核准_dgv, Form().未核准_dgv)
                   Dim i = RowOf(grid, no)
                   Assert.True(i >= 0, no & " is not listed")
                   ' Clicking the row loads the requisition into the detail fields and line grid
                   ' that later asserts read.
                   Ui.ClickCell(grid, i)
               End Sub)
    End Sub

    ''' <summary>
    ''' Reads the database directly, bypassing the form; Rows(0) throws for a number that does not
    ''' exist.
    ''' </summary>
    Private Shared Function Header(no As String) As DataRow
        Return Db.Query("SELECT 核准人, 核准日期, 加急, 退單, 退單備註, 需求日期 FROM 請購單控制表 WHERE 請購單號 = @p0", no).Rows(0)
    End Function

    Private Shared Function Lines(no As String) As DataTable
        Return Db.Query("SELECT 項次, 數量, 備註, 用途, 加急 FROM 請購單明細表 WHERE 請購單號 = @p0 ORDER BY 項次", no)
    End Function

    ' ---- the form's functions ------------------------------------------------------------------------------

    <Fact>
    Public Sub Lists_pending_approved_and_voided_and_the_radio_buttons_switch_them()
        ' Three requisitions that differ only in 核准人: none, the admin, and the admin with the 作廢-
        ' prefix, one for each list.
        NewRequisition("P5R7601", "P5申請人甲")
        NewRequisition("P5R7602", "P5申請人甲", "系統管理員")
        NewRequisition("P5R7603", "P5申請人甲", "作廢-系統管理員")
        Login()
        Open()
        Ui.Run(Sub()
                   Dim f = Form()
                   ' Each list must hold its own requisition and not a neighbour's: the approved
                   ' one is absent from pending, the voided one from approved, and the pending one
                   ' from voided.
                   Assert.True(RowOf(f.未核准_dgv, "P5R7601") >= 0 AndAlso RowOf(f.未核准_dgv, "P5R7602") < 0)
                   Assert.True(RowOf(f.已核准_dgv, "P5R7602") >= 0 AndAlso RowOf(f.已核准_dgv, "P5R7603") < 0)
                   Assert.True(RowOf(f.作廢清單_dgv, "P5R7603") >= 0 AndAlso RowOf(f.作廢清單_dgv, "P5R7601") < 0)
                   ' The pending list shows first; the voided radio button swaps in 作廢清單_dgv and
                   ' hides 未核准_dgv.
                   Assert.True(f.未核准_dgv.Visible AndAlso Not f.已核准_dgv.Visible)
                   f.已作廢_rb.PerformClick()
                   Assert.True(f.作廢清單_dgv.Visible AndAlso Not f.未核准_dgv.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_requisition_shows_its_lines_with_headings_the_applicant_and_the_warehouse()
        NewRequisition("P5R7701", "P5申請人甲")
        Login()
        Open()
        Pick("P5R7701")
        ' 詳細資料2_ch is ticked before 規格 is read, so the spec text is expected as heading=value
        ' pairs joined by 、.
        Ui.Run(Sub() Form().詳細資料2_ch.Checked = True)
        Ui.Run(Sub()
                   Dim f = Form()
                   Assert.Equal("P5R7701", f.請購單號_tb.Text)
                   Assert.Equal("P5申請人甲", f.申請人_tb.Text)
                   ' Department, section, group and level come from the applicant's 使用者權限管理表 row,
                   ' not from the logged-in admin.
                   Assert.Equal({"02.工務部", "021.工務課", "0211.一組", "09"}, {f.申請人部門_tb.Text, f.申請人課別_tb.Text, f.申請人組別_tb.Text, f.申請人級別_tb.Text})
                   Assert.Equal(2, f.請購明細_dgv.Rows.Count)
                   Assert.Equal("直徑=10mm、長度=2M", f.請購明細_dgv.Rows(0).Cells("規格").Value)
                   Assert.Equal("直徑=13mm、材質=SD420", f.請購明細_dgv.Rows(1).Cells("規格").Value)
                   ' The combo shows the name of P5W01, the code stored in the lines' 用途.
                   Assert.Equal("P5一號倉", f.指定倉庫_cb.Text)
                   Assert.Equal("2024/08/30", f.需求日期_dtp.Value.ToString("yyyy/MM/dd"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Approve_signs_the_requisition_and_moves_it_to_the_approved_list()
        NewRequisition("P5R7801", "P5申請人甲")
        Login()
        Open()
        Pick("P5R7801")
        Ui.Run(Sub() Form().請購單核准_bt.PerformClick())
        ' Approving as admin writes the display name 系統管理員, not the account admin. 核准日期 is today's
        ' date, a dash and then more text, the same shape as the seeded 申請日期.
        Assert.Equal("系統管理員", Header("P5R7801")("核准人"))
        Assert.StartsWith(Date.Today.ToString("yyyy/MM/dd") & "-", CStr(Header("P5R7801")("核准日期")))
        Ui.Run(Sub()
                   ' The lists are refreshed after approval without reopening the form.
                   Assert.True(RowOf(Form().未核准_dgv, "P5R7801") < 0)
                   Assert.True(RowOf(Form().已核准_dgv, "P5R7801") >= 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_writes_the_lines_the_chosen_warehouse_and_the_need_date()
        NewRequisition("P5R7802", "P5申請人甲")
        Login()
        Open()
        Pick("P5R7802")
        Ui.Run(Sub()
                   Dim f = Form()
                   f.請購明細_dgv.Rows(0).Cells("數量").Value = 20
                   f.請購明細_dgv.Rows(1).Cells("備註").Value = "P5改"
                   ' Choosing P5二號倉 by its text must save code P5W02 into 用途 on every line, not
                   ' just the first.
                   f.指定倉庫_cb.Text = "P5二號倉"
                   f.需求日期_dtp.Value = New Date(2024, 9, 15)
                   f.存檔_bt.PerformClick()
               End Sub)
        Dim t = Lines("P5R7802")
        Assert.Equal(20D, CDec(t.Rows(0)("數量")))
        Assert.Equal("P5改", t.Rows(1)("備註"))
        Assert.True(t.Rows.Cast(Of DataRow).All(Function(r) CStr(r("用途")) = "P5W02"))
        Assert.Equal("2024/09/15", Header("P5R7802")("需求日期"))
        ' After saving, the grid's 倉名 column shows the new warehouse name.
        Ui.Run(Sub() Assert.Equal("P5二號倉", Form().請購明細_dgv.Rows(0).Cells("倉名").Value))
    End Sub

    <Fact>
    Public Sub Expedite_flags_the_requisition_and_its_lines()
        NewRequisition("P5R7803", "P5申請人甲")
        Login()
        Open()
        Pick("P5R7803")
        ' One click must set 加急 on the header and on every one of its lines.
        Ui.Run(Sub() Form().加急件_bt.PerformClick())
        Assert.True(CBool(Header("P5R7803")("加急")))
        Assert.True(Lines("P5R7803").Rows.Cast(Of DataRow).All(Function(r) CBool(r("加急"))))
    End Sub

    <Fact>
    Public Sub Delete_removes_the_clicked_line_after_yes()
        NewRequisition("P5R7804", "P5申請人甲")
        Login()
        Open()
        Pick("P5R7804")
        Ui.Run(Sub() Ui.ClickCell(Form().請購明細_dgv, 1, "品名"))
        ' Ui.Answers feeds the next confirmation box. No, given through the context-menu item,
        ' must leave both lines.
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() Form().刪除請購單上點選資料ToolStripMenuItem.PerformClick())
        Assert.Equal(2, Lines("P5R7804").Rows.Count)
        Ui.Answers.Enqueue("Yes")
        Ui.Run(Sub() Form().刪除請購單上點選資料_bt.PerformClick())
        Assert.Equal("確定要刪除該筆資料?", Ui.LastMessage())
        Assert.Equal({"01"}, Lines("P5R7804").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("項次"))).ToArray())
        Ui.Run(Sub() Assert.Equal(1, Form().請購明細_dgv.Rows.Count))
    End Sub

    <Fact>
    Public Sub Print_writes_the_header_and_lines_through_excel()
        NewRequisition("P5R7805", "P5申請人甲", "系統管理員")
        ' A fresh folder per run, so Single() finds only the file this print writes; the test
        ' expects the printed file in the folder named by EXCEL_PRINT_DIR.
        Dim folder = Path.Combine(Path.GetTempPath(), "p5print-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("EXCEL_PRINT_DIR", folder)
        Try
            Login()
            Open()
            Pick("P5R7805", approved:=True)
            Ui.Run(Sub()
                       ' This requisition is made approved and picked from 已核准_dgv, where the
                       ' print button must be enabled.
                       Assert.True(Form().確認列印_bt.Enabled)
                       Form().確認列印_bt.PerformClick()
                   End Sub)
            Dim csv = File.ReadAllText(Directory.GetFiles(folder).Single())
            ' The header labels use a full-width colon. 規格 is printed as values only (10mm、2M)
            ' without headings, and the warehouse appears both as 使用地點 and in the line.
            For Each piece In {"請購單號：P5R7805", "申請人：P5申請人甲", "核准人：系統管理員", "需求日期：2024/08/30", "使用地點：P5一號倉", "項次", "P5鋼筋", "10mm、2M", "P5一號倉", "急用"}
                Assert.Contains(piece, csv)
            Next
        Finally
            ' Cleared even when an assert fails, so later tests in the same process do not see the
            ' variable.
            Environment.SetEnvironmentVariable("EXCEL_PRINT_DIR", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub A_lines_picture_opens_enlarged()
        NewRequisition("P5R7901", "P5申請人甲")
        Login()
        Open()
        Pick("P5R7901")
        Ui.Run(Sub() Ui.ClickCell(Form().請購明細_dgv, 0, "品名"))
        Dim shown As Drawing.Image = Nothing
        ' The handler is registered before the click that opens the zoom window. It captures the
        ' window's image and closes the window, so the click can return.
        Ui.WhenShown(Of 圖片放大視窗)(Sub(f)
                                     shown = f.圖片_pb.Image
                                     f.Close()
                                 End Sub)
        Ui.Run(Sub()
                   Assert.NotNull(Form().物料圖_pb.Image)
                   Ui.Raise(Form().物料圖_pb, "OnClick", EventArgs.Empty)
               End Sub)
        ' Assert.Same means the zoom window must show the very Image object held by 物料圖_pb.
        Assert.Same(Ui.Run(Function() Form().物料圖_pb.Image), shown)
    End Sub

    ' ---- the rules the functions rest on -------------------------------------------------------------------

    ''' <summary>
    ''' A user sees only the requisitions of applicants whose job title 系統跨部門權限表 grants him; the approved
    ''' list also leaves out resigned applicants (CC63).
    ''' </summary>
    <Fact>
    Public Sub Who_sees_which_requisitions()
        ' The admin is granted only P5工務. So 乙 (P5業務) is hidden from both lists, and the resigned
        ' applicant keeps his pending requisition but loses his approved one.
        NewRequisition("P5R8001", "P5申請人乙")
        NewRequisition("P5R8002", "P5申請人乙", "系統管理員")
        NewRequisition("P5R8003", "P5離職人")
        NewRequisition("P5R8004", "P5離職人", "系統管理員")
        Login()
        Open()
        Ui.Run(Sub()
                   Dim f = Form()
                   Assert.True(RowOf(f.未核准_dgv, "P5R8001") < 0)
                   Assert.True(RowOf(f.已核准_dgv, "P5R8002") < 0)
                   Assert.True(RowOf(f.未核准_dgv, "P5R8003") >= 0)
                   Assert.True(RowOf(f.已核准_dgv, "P5R8004") < 0)
               End Sub)
    End Sub

    ''' <summary>
    ''' Voiding asks for a note and sends the requisition back: no approver, 退單 with the note, 加急 cleared on it
    ''' and its lines, so it is pending again with its lines; the flag shows in the pending list. Cancel changes nothing.
    ''' </summary>
    <Fact>
    Public Sub A_void_returns_the_requisition_and_its_lines_with_the_note()
        NewRequisition("P5R8101", "P5申請人甲", "系統管理員")
        ' 加急 is set by hand first, so the void can be seen clearing it on the header and its
        ' lines.
        Db.Query("UPDATE 請購單控制表 SET 加急 = 1 WHERE 請購單號 = N'P5R8101'")
        Db.Query("UPDATE 請購單明細表 SET 加急 = 1 WHERE 請購單號 = N'P5R8101'")
        Login()
        Open()
        Pick("P5R8101", approved:=True)
        ' No note is queued in Ui.Inputs, so the note box is left empty. That counts as cancel,
        ' and the approver stays.
        Ui.Run(Sub() Form().請購單作廢_bt.PerformClick())
        Assert.Equal("系統管理員", Header("P5R8101")("核准人"))
        ' The note is queued before the menu item, which voids with it.
        Ui.Inputs.Enqueue("P5數量不對")
        Ui.Run(Sub() Form().請購單作廢BatalToolStripMenuItem.PerformClick())
        Dim h = Header("P5R8101")
        Assert.Equal({"", "P5數量不對"}, {CStr(h("核准人")), CStr(h("退單備註"))})
        Assert.True(CBool(h("退單")) AndAlso Not CBool(h("加急")))
        Assert.True(Lines("P5R8101").Rows.Cast(Of DataRow).All(Function(r) Not CBool(r("加急"))))
        Ui.Run(Sub()
                   Dim f = Form()
                   Dim i = RowOf(f.未核准_dgv, "P5R8101")
                   Assert.True(i >= 0 AndAlso RowOf(f.已核准_dgv, "P5R8101") < 0)
                   ' The voided requisition is back in the pending list with its 退單 cell ticked.
                   Assert.True(CBool(f.未核准_dgv.Rows(i).Cells("退單").Value))
               End Sub)
        ' Picking it again shows both lines, so voiding kept them.
        Pick("P5R8101")
        Ui.Run(Sub() Assert.Equal(2, Form().請購明細_dgv.Rows.Count))
    End Sub

    ''' <summary>
    ''' Approve and void are for level 7 and below: a level-8 user's buttons stay off and the menu items change
    ''' nothing. With nothing picked, save and expedite say so.
    ''' </summary>
    <Fact>
    Public Sub The_level_gate_and_nothing_selected_change_nothing()
        NewRequisition("P5R8201", "P5申請人甲")
        Login("p5lv8")
        Open()
        Ui.Run(Sub()
                   ' Before any pick, save and expedite each raise 沒有選擇資料!!. The test expects
                   ' exactly these two messages.
                   Form().存檔_bt.PerformClick()
                   Form().加急件_bt.PerformClick()
               End Sub)
        Assert.Equal({"沒有選擇資料!!", "沒有選擇資料!!"}, Ui.Messages.ToArray())
        Pick("P5R8201")
        Ui.Run(Sub()
                   Dim f = Form()
                   Assert.Equal("P5R8201", f.請購單號_tb.Text)
                   ' The level-08 user sees P5工務 requisitions through his rights row, yet both
                   ' buttons stay disabled.
                   Assert.False(f.請購單核准_bt.Enabled OrElse f.請購單作廢_bt.Enabled)
                   ' The menu items are clicked directly, bypassing the disabled buttons. The
                   ' header must still show no approver and no 退單.
                   f.請購單核准SetujuiToolStripMenuItem.PerformClick()
                   f.請購單作廢BatalToolStripMenuItem.PerformClick()
               End Sub)
        Dim h = Header("P5R8201")
        Assert.Equal("", h("核准人"))
        Assert.False(CBool(h("退單")))
    End Sub
End Class

Imports System.Drawing
Imports System.IO

''' <summary>
''' 採購單驗收 (receiving approved POs and the designated put-away slips) and the warehouse
''' zones form 倉儲分區控制表, driven from the main menu against the SQL Server stand-in. Approved POs and
''' their requisitions are set up with SQL as the purchasing forms and the PO approval chain leave them.
''' </summary>
Public Class ReceivingTests

    ''' <summary>
    ''' A 4 by 4 blank bitmap encoded as PNG bytes, built once when the class initializes. Basics
    ''' stores it both as the material picture and as the R7SIG signature picture.
    ''' </summary>
    Private Shared ReadOnly Png As Byte() = MakePng()
    ''' <summary>
    ''' Today's date as yyyyMMdd, computed once when the class initializes. The tests use it to
    ''' build the expected WH-yyyyMMdd-NNN slip numbers.
    ''' </summary>
    Private Shared ReadOnly Today8 As String = Format(Today, "yyyyMMdd")

    ''' <summary>
    ''' Both the bitmap and the stream are disposed when the Using ends. MemoryStream.ToArray
    ''' returns a new array, so the bytes outlive the stream they came from.
    ''' </summary>
    Private Shared Function MakePng() As Byte()
        Using b As New Bitmap(4, 4), m As New MemoryStream()
            b.Save(m, Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

#Region "set-up"
    ''' <summary>
    ''' Material R7G-001 (two part numbers), supplier, manager signature and warehouse R7主倉. Serial-like keys
    ''' (picture PG00000000, supplier 00R70001) sort first, so other forms still number from their own last rows.
    ''' </summary>
    Private Shared Sub Basics()
        ' The part R7G-001-0001 is taken as proof that every row below exists, so tests that share
        ' one database seed these rows only once.
        If Db.Query("SELECT 料號 FROM 物料規格表 WHERE 料號 = 'R7G-001-0001'").Rows.Count > 0 Then Return
        ' The material's group code R7G and principle R7G-001 link the code, translation, picture,
        ' control and spec rows that follow.
        Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES ('R7G', 'R7G-001', N'收貨測試料', 'PCS')")
        Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES ('R7G', 'R7G-001', N'繁體中文', N'收貨測試料')")
        Db.Query("INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) VALUES ('PG00000000', 'R7G', 'R7G-001', '1', @p0)", Png)
        Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES ('R7G', 'R7G-001', N'收貨測試料', 'SQLB03', 'R7H')")
        ' Header R7H names A1 as 尺寸 and A2 as 材質. The 詳細資料 spec view uses these names, while the
        ' plain spec text joins A1 and A2 with 、.
        Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES ('R7H', N'繁體中文', N'尺寸', N'材質', '', '', '', '', '', '')")
        For Each n In {"0001", "0002"}
            ' Part R7G-001-0001 gets A1 "0001mm" and part R7G-001-0002 gets "0002mm", so the
            ' expected spec texts are "0001mm、SUS304" and "0002mm、SUS304".
            Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, 圖檔編號, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (@p0, 'R7G', 'R7G-001', 'PG00000000', @p1, 'SUS304', '', '', '', '', '', '')", "R7G-001-" & n, n & "mm")
        Next
        ' These contact fields are read back in
        ' Warehouse_supplier_and_signature_are_picked_and_shown once the supplier is picked.
        Db.Query("INSERT INTO 供應商資料表 (供應商編碼, 供應商簡稱, 公司名, 公司地址, 公司電話1, 公司傳真1, 聯繫人1郵箱) VALUES ('00R70001', N'R7公司', N'R7建材行', N'雅加達一路', '021-7', '021-8', 'r7@x.id')")
        ' R7SIG is ApprovedPo's default signature. Any other code, such as R7NOSIG, has no row
        ' here, so its picture box stays empty.
        Db.Query("INSERT INTO HX主管簽名檔管理 (圖片流水號, 簽名檔人名, 簽名檔圖片) VALUES ('R7SIG', N'主管', @p0)", Png)
        ' Level 1, code R7W1, not voided. Picking it by name is expected to fill 倉級 "1" and 倉名編號
        ' "R7W1".
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES ('1', 'R7W1', N'R7主倉', 0)")
    End Sub

    ''' <summary>
    ''' An approved PO (核准 filled) with lines 01 and 02, and its requisition po-REQ (合約號 po-C, 採購單號 po).
    ''' flags: the lines' 已收貨, 已申請入庫 as SQL values ("0, 0" new; "1, 0" received, waiting for put-away).
    ''' </summary>
    Private Shared Sub ApprovedPo(po As String, Optional flags As String = "0, 0", Optional signature As String = "R7SIG")
        ' The PO lines name the material and supplier seeded in Basics, so it runs first.
        Basics()
        ' For example, "R7-PO93" gives requisition "R7-PO93-REQ" and contract "R7-PO93-C"; the
        ' slip assertions expect that contract.
        Dim req = po & "-REQ", contract = po & "-C"
        ' The requisition starts as bought but not received, and links to the PO by 採購單號. Receipt
        ' tests watch 已收貨 flip through that link.
        Db.Query("INSERT INTO 請購單控制表 (請購單號, 申請人, 合約號, 乙方, 甲方, 立約日, 序號, 已採購, 已收貨, 採購單號) VALUES (@p0, N'系統管理員', @p1, N'乙', N'甲', '240901', '7', 1, 0, @p2)", req, contract, po)
        ' Filling 核准 and 核准日期 marks the PO as approved, and tax, PPN and discount are all zero.
        Db.Query("INSERT INTO 採購單控制表 (採購單號, 請購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 一級核准, 核准, 核准日期, 簽名檔編號, 驗證碼, 稅, PPN, DISC) " &
                 "VALUES (@p0, @p1, '00R70001', '2024/09/30', N'A01工地', N'核對', '2024/09/01', N'系統管理員', '2024/09/01', N'一級', N'系統管理員', '2024/09/02', @p2, 'V7', 0, 0, 0)", po, req, signature)
        For Each n In {"01", "02"}
            ' flags is pasted into the SQL text, not passed as a parameter, so a caller can give
            ' "NULL, NULL". Each line is 5 PCS at 100, and "R7G-001-00" & "01" gives part
            ' R7G-001-0001.
            Db.Query("INSERT INTO 採購單明細表 (採購單號, 請購單號, 項次, 合約號, 群組碼, 料號原則, 料號, 品名, 規格, 單位, 數量, 單價, 備註, 已收貨, 已申請入庫, 已入庫) " &
                     "VALUES (@p0, @p1, @p2, @p3, 'R7G', 'R7G-001', @p4, N'收貨測試料', '', 'PCS', 5, 100, '', " & flags & ", 0)", po, req, n, contract, "R7G-001-00" & n)
        Next
    End Sub

    ''' <summary>
    ''' Columns are joined by "/" and rows by ";", and an empty result gives "". Bits print as
    ''' True/False and decimals as stored, for example "5.0000".
    ''' </summary>
    Private Shared Function Rows(sql As String, ParamArray args As Object()) As String
        Return String.Join(";", Db.Query(sql, args).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("/", r.ItemArray)))
    End Function
#End Region

#Region "driving the forms"
    ''' <summary>
    ''' The form is fetched afresh on each call instead of being cached, so the helpers always reach
    ''' the instance that is currently open.
    ''' </summary>
    Private Shared Function F() As 採購單驗收
        Return Ui.Forms.採購單驗收
    End Function

    ''' <summary>Logs in and opens 採購單驗收 from the menu.</summary>
    Private Shared Sub Open()
        Session.LoginAsAdmin()
        Session.OpenMenu("採購單驗收")
        ' The failure text carries every message the program has shown, so a refused open explains
        ' itself.
        Assert.True(Ui.Run(Function() F().Visible), String.Join(" | ", Ui.Messages))
    End Sub

    ''' <summary>Right-click menu 物料驗收後指定入庫申請 on the PO grids: shows the put-away tab.</summary>
    Private Shared Sub PutawayTab()
        ' The put-away controls are used only after this tab is shown.
        Ui.Run(Sub() F().BBBToolStripMenuItem.PerformClick())
    End Sub

    ''' <summary>
    ''' colValue holds pairs of column and value, for example ("採購單號", "R7-PO96", "項次", "02"). The
    ''' first row whose cells match every pair is returned, or -1 if none matches. The grid must be
    ''' read on the UI thread, so callers pass it through Ui.Run.
    ''' </summary>
    Private Shared Function RowOf(g As DataGridView, ParamArray colValue As String()) As Integer
        For Each r As DataGridViewRow In g.Rows
            Dim ok = True
            For k = 0 To colValue.Length - 1 Step 2
                ' An odd-length colValue makes colValue(k + 1) run past the end, and a cell
                ' holding Nothing makes ToString throw.
                If r.Cells(colValue(k)).Value.ToString() <> colValue(k + 1) Then ok = False
            Next
            If ok Then Return r.Index
        Next
        Return -1
    End Function

    ''' <summary>A click on the PO in 已核准_dgv loads its header and lines.</summary>
    Private Shared Sub SelectPo(po As String)
        ' The click lands on the "NO." cell. If the PO is not listed, RowOf gives -1 and the click
        ' has no valid row.
        Ui.Run(Sub() Ui.ClickCell(F().已核准_dgv, RowOf(F().已核准_dgv, "採購單號", po), "NO."))
    End Sub

    ''' <summary>Clicks a pick-list combo (CB選擇清單) and chooses the entry in the dialog it opens.</summary>
    Private Shared Sub Pick(cb As Func(Of ComboBox), choice As String)
        ' With fewer than 23 items the combo is expected to open the button dialog 下拉清單_2, and
        ' otherwise the list dialog 下拉清單_1. The handler is registered before the click, because
        ' the dialog opens inside it.
        If Ui.Run(Function() cb().Items.Count) < 23 Then
            Ui.WhenShown(Of 下拉清單_2)(Sub(d)
                                        Dim b = d.清單_flp.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text = choice)
                                        ' If no button matches, the dialog closes with no choice
                                        ' made, and the test then fails on its own assertions.
                                        If b Is Nothing Then d.Close() Else b.PerformClick()
                                    End Sub)
        Else
            Ui.WhenShown(Of 下拉清單_1)(Sub(d)
                                        d.清單_lb.SelectedItem = choice
                                        d.確定_bt.PerformClick()
                                    End Sub)
        End If
        ' ComboBox has no PerformClick, so OnClick is raised directly.
        Ui.Run(Sub() Ui.Raise(cb(), "OnClick", EventArgs.Empty))
        Ui.Pump(150) ' the dialog driver forgets the closed (reused) pick-list window only on a later tick
    End Sub

    ''' <summary>A click on a cell of the line flips its 已收貨 (明細_dgv) or 選擇 (未入庫_dgv) box.</summary>
    Private Shared Sub Tick(grid As Func(Of DataGridView), ParamArray colValue As String())
        ' Each call flips the box, so clicking the same line twice leaves it unticked. The refusal
        ' test uses this.
        Ui.Run(Sub() Ui.ClickCell(grid(), RowOf(grid(), colValue), "品名"))
    End Sub

    ''' <summary>
    ''' Taking a Func lets the button be looked up on the UI thread as well.
    ''' </summary>
    Private Shared Sub Click(button As Func(Of Button))
        Ui.Run(Sub() button().PerformClick())
    End Sub
#End Region

#Region "receiving and put-away"
    <Fact>
    Public Sub Opening_sets_missing_receive_and_putaway_flags_to_zero()
        ' The flags are stored as NULL; opening the form must turn them into 0.
        ApprovedPo("R7-PO91", "NULL, NULL")
        Open()
        Assert.Equal("False/False;False/False", Rows("SELECT 已收貨, 已申請入庫 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO91'"))
    End Sub

    <Fact>
    Public Sub Lists_show_approved_pos_their_lines_lines_awaiting_putaway_and_open_slips()
        ApprovedPo("R7-PO92")
        ApprovedPo("R7-PO92B", "1, 0")
        Db.Query("INSERT INTO 倉儲明細表 (資料流水號, 執行單號, 倉級, 倉名編號, 料號, 入庫, 出庫, 備註, 狀態, 採購單號, 倉庫作業) VALUES ('WH000000000', 'R7-SLIP92', '1', 'R7W1', 'R7G-001-0002', 3, 0, N'舊備註', N'指定入庫', 'R7-PO92B', '')")
        Open()
        SelectPo("R7-PO92")
        Ui.Run(Sub()
                   ' A PO whose lines are all received drops out of 已核准_dgv.
                   Assert.Equal(-1, RowOf(F().已核准_dgv, "採購單號", "R7-PO92B"))
                   Assert.Equal({"R7-PO92", "R7-PO92-C", "A01工地", "R7建材行"}, {F().採購單號_tb.Text, F().合約號_tb.Text, F().使用地點_tb.Text, F().廠商_cb.Text})
                   Assert.Equal("01:0001mm、SUS304;02:0002mm、SUS304", String.Join(";", F().明細_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("項次1").Value & ":" & r.Cells("規格").Value)))
                   ' A received line that has no put-away request is listed in 未入庫_dgv.
                   Assert.True(RowOf(F().未入庫_dgv, "採購單號", "R7-PO92B", "項次", "02") >= 0)
                   ' Clicking a slip loads its number and its single line into the slip editor.
                   Ui.ClickCell(F().入庫申請_dgv, RowOf(F().入庫申請_dgv, "執行單號", "R7-SLIP92"), "執行單號")
                   Assert.Equal("R7-SLIP92", F().指定入庫單號_tb.Text)
                   Assert.Equal("舊備註", F().入庫明細_dgv.Rows.Cast(Of DataGridViewRow)().Single().Cells("備註").Value)
               End Sub)
    End Sub

    ''' <summary>確定收貨 stores each line's tick and flags the requisition. With 切換 unticked the line waits in
    ''' 未入庫_dgv to be added by hand; with 切換 ticked the receipt files its put-away on a new slip.</summary>
    <Fact>
    Public Sub Confirming_receipt_marks_the_ticked_line_and_files_its_putaway()
        ApprovedPo("R7-PO93")
        Open()
        SelectPo("R7-PO93")
        Pick(Function() F().倉名_cb, "R7主倉")
        Tick(Function() F().明細_dgv, "項次1", "02")
        Click(Function() F().確定收貨_bt)
        Assert.Equal({"驗收完成。"}, Ui.Messages)
        Assert.Equal("01/False/False;02/True/False", Rows("SELECT 項次, 已收貨, 已申請入庫 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO93' ORDER BY 項次"))
        Assert.Equal("", Rows("SELECT 料號 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO93'"))
        Assert.NotEqual(-1, Ui.Run(Function() RowOf(F().未入庫_dgv, "採購單號", "R7-PO93", "項次", "02")))
        Ui.Run(Sub()
                   Ui.Messages.Clear()
                   ' The message list is cleared so the next assertion sees only the second
                   ' receipt's message.
                   F().切換_ts.Checked = True
               End Sub)
        Tick(Function() F().明細_dgv, "項次1", "01")
        Click(Function() F().確定收貨_bt)
        Assert.Equal({"入庫申請完成。"}, Ui.Messages)
        Assert.Equal("01/True/True;02/True/True", Rows("SELECT 項次, 已收貨, 已申請入庫 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO93' ORDER BY 項次"))
        Assert.Equal("True", Rows("SELECT 已收貨 FROM 請購單控制表 WHERE 採購單號 = 'R7-PO93'"))
        Dim slip = Rows("SELECT 執行單號, 倉級, 倉名編號, 料號, 入庫, 狀態, 合約編號, 單價 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO93' AND 料號 = 'R7G-001-0001'")
        ' The slip row carries the quantity (5), the PO's contract R7-PO93-C and the unit price
        ' 100.
        Assert.Matches("^WH-" & Today8 & "-\d{3}/1/R7W1/R7G-001-0001/5\.0000/指定入庫/R7-PO93-C/100\.0000$", slip)
    End Sub

    <Fact>
    Public Sub Receipt_without_warehouse_or_without_a_tick_is_refused_and_writes_nothing()
        ApprovedPo("R7-PO93E")
        Open()
        SelectPo("R7-PO93E")
        ' This line is ticked while no warehouse is picked, so 確定收貨 is refused with 沒有選擇倉庫!!.
        Tick(Function() F().明細_dgv, "項次1", "01")
        Click(Function() F().確定收貨_bt)
        ' The second click unticks the line, so the next two buttons run with nothing ticked and
        ' each refuses with 請勾選，已收貨欄位!!.
        Tick(Function() F().明細_dgv, "項次1", "01")
        Pick(Function() F().倉名_cb, "R7主倉")
        Click(Function() F().確定收貨_bt)
        Click(Function() F().直送工地_bt)
        Assert.Equal({"沒有選擇倉庫!!", "請勾選，已收貨欄位!!", "請勾選，已收貨欄位!!"}, Ui.Messages)
        ' Neither the refused receipts nor 直送工地 wrote to the PO lines or the requisition.
        Assert.Equal("False/False;False/False", Rows("SELECT 已收貨, 已申請入庫 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO93E'"))
        Assert.Equal("False", Rows("SELECT 已收貨 FROM 請購單控制表 WHERE 採購單號 = 'R7-PO93E'"))
    End Sub

    <Fact>
    Public Sub Straight_to_site_receives_without_warehouse_and_skips_the_putaway_slip()
        ApprovedPo("R7-PO94")
        Open()
        SelectPo("R7-PO94")
        Tick(Function() F().明細_dgv, "項次1", "02")
        ' 直送工地 needs no warehouse. It sets both flags on the ticked line and writes no slip row.
        Click(Function() F().直送工地_bt)
        Assert.Equal({"驗收完成。"}, Ui.Messages)
        Assert.Equal("01/False/False;02/True/True", Rows("SELECT 項次, 已收貨, 已申請入庫 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO94' ORDER BY 項次"))
        Assert.Equal("True", Rows("SELECT 已收貨 FROM 請購單控制表 WHERE 採購單號 = 'R7-PO94'"))
        Assert.Equal("", Rows("SELECT 資料流水號 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO94'"))
    End Sub

    <Fact>
    Public Sub Opening_a_putaway_slip_needs_a_warehouse_then_records_a_new_number()
        Basics()
        Open()
        PutawayTab()
        ' Without a warehouse the slip is refused and no number is filled in.
        Click(Function() F().開立指定入庫單_bt)
        Assert.Equal({"沒有指定倉庫"}, Ui.Messages)
        Assert.Equal("", Ui.Run(Function() F().指定入庫單號_tb.Text))
        ' These are the existing numbers, so the new one can be shown to be unused before.
        Dim before = Rows("SELECT 執行單號 FROM 倉儲明細執行單號")
        Pick(Function() F().倉名_cb, "R7主倉")
        ' The menu item opens a slip just as the button does.
        Ui.Run(Sub() F().開立指定入庫單_tsm.PerformClick())
        Dim no = Ui.Run(Function() F().指定入庫單號_tb.Text)
        Assert.Matches("^WH-" & Today8 & "-\d{3}$", no)
        Assert.DoesNotContain(no, before.Split(";"c))
        Assert.Equal(no, Rows("SELECT 執行單號 FROM 倉儲明細執行單號 WHERE 執行單號 = @p0", no))
        ' While a slip is open, the warehouse and the open button are locked, and adding and
        ' finishing are enabled.
        Assert.Equal({False, False, True, True}, Ui.Run(Function() {F().倉名_cb.Enabled, F().開立指定入庫單_bt.Enabled, F().選定內容加入指定入庫申請單_bt.Enabled, F().指定入庫申請單建立完成_bt.Enabled}))
    End Sub

    <Fact>
    Public Sub Adding_to_the_slip_files_only_the_ticked_lines()
        ApprovedPo("R7-PO96", "1, 0")
        Open()
        PutawayTab()
        Pick(Function() F().倉名_cb, "R7主倉")
        Click(Function() F().開立指定入庫單_bt)
        Dim no = Ui.Run(Function() F().指定入庫單號_tb.Text)
        Tick(Function() F().未入庫_dgv, "採購單號", "R7-PO96", "項次", "02")
        Click(Function() F().選定內容加入指定入庫申請單_bt)
        ' The slip row takes the open slip's number, the picked warehouse and the logged-in user
        ' as 申請人.
        Assert.Equal(no & "/1/R7W1/R7G-001-0002/5.0000/指定入庫/系統管理員", Rows("SELECT 執行單號, 倉級, 倉名編號, 料號, 入庫, 狀態, 申請人 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO96'"))
        Assert.Equal("01/False;02/True", Rows("SELECT 項次, 已申請入庫 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO96' ORDER BY 項次"))
        Ui.Run(Sub()
                   Assert.Equal(-1, RowOf(F().未入庫_dgv, "採購單號", "R7-PO96", "項次", "02"))
                   ' The filed line leaves 未入庫_dgv, and the slip editor shows it.
                   Assert.Equal(1, F().入庫明細_dgv.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Finishing_the_slip_saves_the_line_remarks_and_reopens_the_warehouse_choice()
        ApprovedPo("R7-PO97", "1, 0")
        Open()
        PutawayTab()
        Pick(Function() F().倉名_cb, "R7主倉")
        Click(Function() F().開立指定入庫單_bt)
        Dim first = Ui.Run(Function() F().指定入庫單號_tb.Text)
        Tick(Function() F().未入庫_dgv, "採購單號", "R7-PO97", "項次", "01")
        Click(Function() F().選定內容加入指定入庫申請單_bt)
        ' The remark is set on the cell directly, without an editor; finishing must still save it.
        Ui.Run(Sub() F().入庫明細_dgv.Rows(0).Cells("備註").Value = "B區上架")
        Click(Function() F().指定入庫申請單建立完成_bt)
        Assert.Equal({"入庫申請完成。"}, Ui.Messages)
        Assert.Equal("B區上架", Rows("SELECT 備註 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO97'"))
        ' Finishing resets the form for a new slip: the warehouse and open button are enabled
        ' again, finishing is disabled and the editor is empty.
        Assert.Equal({True, True, False, 0}, Ui.Run(Function() New Object() {F().倉名_cb.Enabled, F().開立指定入庫單_bt.Enabled, F().指定入庫申請單建立完成_bt.Enabled, F().入庫明細_dgv.Rows.Count}))
        ' after a click on that slip in the list, the next slip's row 1 remark is typed into the editor its click opens
        Ui.Run(Sub() Ui.ClickCell(F().入庫申請_dgv, RowOf(F().入庫申請_dgv, "執行單號", first), "執行單號"))
        Pick(Function() F().倉名_cb, "R7主倉")
        Click(Function() F().開立指定入庫單_bt)
        Tick(Function() F().未入庫_dgv, "採購單號", "R7-PO97", "項次", "02")
        Click(Function() F().選定內容加入指定入庫申請單_bt)
        Ui.Run(Sub()
                   Dim g = F().入庫明細_dgv
                   ' Here the remark goes through a real cell editor. EndEdit commits the typed
                   ' text to the cell before finishing.
                   Ui.MouseClickCell(g, 0, "備註")
                   g.EditingControl.Text = "C區上架"
                   g.EndEdit()
               End Sub)
        Click(Function() F().指定入庫申請單建立完成_bt)
        Assert.Equal("R7G-001-0001/B區上架;R7G-001-0002/C區上架", Rows("SELECT 料號, 備註 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO97' ORDER BY 料號"))
    End Sub

    ''' <summary>存檔備註 runs first when lines are added: every listed line's remark is saved, ticked or not.</summary>
    <Fact>
    Public Sub Adding_lines_saves_the_remarks_of_every_listed_line()
        ApprovedPo("R7-PO98", "1, 0")
        Open()
        PutawayTab()
        Pick(Function() F().倉名_cb, "R7主倉")
        Click(Function() F().開立指定入庫單_bt)
        Ui.Run(Sub()
                   F().未入庫_dgv.Rows(RowOf(F().未入庫_dgv, "採購單號", "R7-PO98", "項次", "01")).Cells("備註").Value = "急件"
                   F().未入庫_dgv.Rows(RowOf(F().未入庫_dgv, "採購單號", "R7-PO98", "項次", "02")).Cells("備註").Value = "待驗"
               End Sub)
        Tick(Function() F().未入庫_dgv, "採購單號", "R7-PO98", "項次", "01")
        Click(Function() F().選定內容加入指定入庫申請單_bt)
        Assert.Equal("01/急件;02/待驗", Rows("SELECT 項次, 備註 FROM 採購單明細表 WHERE 採購單號 = 'R7-PO98' ORDER BY 項次"))
        ' The slip row copies the ticked line's remark.
        Assert.Equal("急件", Rows("SELECT 備註 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO98'"))
    End Sub

    <Fact>
    Public Sub Warehouse_supplier_and_signature_are_picked_and_shown()
        ApprovedPo("R7-PO99")
        ApprovedPo("R7-PO99B", signature:="R7NOSIG")
        Session.LoginAsAdmin()
        ' LoginForm1's 連線字串 leaves PA = "公司"; the supplier list filters 供應商簡稱 by PA (SQL_請採購系統管理.SQL_供應商資料表_公司名_下拉用).
        Ui.Run(Sub() 全域變數.PA = "公司")
        Session.OpenMenu("採購單驗收")
        Pick(Function() F().倉名_cb, "R7主倉")
        Pick(Function() F().廠商_cb, "R7建材行")
        SelectPo("R7-PO99")
        Ui.Run(Sub()
                   ' Picking the warehouse fills its level and code.
                   Assert.Equal({"1", "R7W1"}, {F().倉級_tb.Text, F().倉名編號_tb.Text})
                   ' Picking the supplier fills its contact fields.
                   Assert.Equal({"00R70001", "雅加達一路", "021-7", "021-8", "r7@x.id"}, {F().供應商編碼_tb.Text, F().地址_tb.Text, F().電話_tb.Text, F().傳真_tb.Text, F().郵件_tb.Text})
                   ' Selecting the PO loads its signature code and picture.
                   Assert.Equal("R7SIG", F().圖片編碼_tb.Text)
                   Assert.NotNull(F().簽名檔_pb.Image)
               End Sub)
        SelectPo("R7-PO99B")
        ' A signature code with no stored picture leaves the picture box empty.
        Assert.Null(Ui.Run(Function() F().簽名檔_pb.Image))
    End Sub
#End Region

#Region "warehouse zones"
    ''' <summary>
    ''' Like F, this fetches the open zones form on each call.
    ''' </summary>
    Private Shared Function Z() As 倉儲分區控制表
        Return Ui.Forms.倉儲分區控制表
    End Function

    Private Shared Sub Zone(level As String, no As String, name As String, Optional voided As Boolean = False)
        Ui.Run(Sub()
                   ' The four inputs are filled in one UI call; voided sets CXL.
                   Z().倉級_tb.Text = level : Z().倉名編號_tb.Text = no : Z().倉名_tb.Text = name : Z().CXL_ch.Checked = voided
               End Sub)
    End Sub

    <Fact>
    Public Sub Zones_are_added_modified_and_deleted()
        Session.LoginAsAdmin()
        Session.OpenMenu("倉儲分區控制表")
        Zone("7", "R7Z1", "R7乙倉")
        Click(Function() Z().新增_bt)
        Assert.Equal("7/R7Z1/R7乙倉/False", Rows("SELECT 倉級, 倉名編號, 倉名, CXL FROM 倉儲分區控制表 WHERE 倉名編號 = 'R7Z1'"))
        Ui.Run(Sub()
                   ' Clicking the row loads the zone into the inputs, which the edit below then
                   ' changes.
                   Ui.ClickCell(Z().倉儲分區_dgv, RowOf(Z().倉儲分區_dgv, "倉名編號", "R7Z1"), "倉名")
                   Assert.Equal({"7", "R7乙倉"}, {Z().倉級_tb.Text, Z().倉名_tb.Text})
                   Z().倉名_tb.Text = "R7丙倉" : Z().CXL_ch.Checked = True
                   Z().修改_bt.PerformClick()
               End Sub)
        Assert.Equal("7/R7Z1/R7丙倉/True", Rows("SELECT 倉級, 倉名編號, 倉名, CXL FROM 倉儲分區控制表 WHERE 倉名編號 = 'R7Z1'"))
        Ui.Run(Sub() Ui.ClickCell(Z().倉儲分區_dgv, RowOf(Z().倉儲分區_dgv, "倉名編號", "R7Z1"), "倉名"))
        Click(Function() Z().刪除_bt)
        Assert.Equal("", Rows("SELECT 倉名 FROM 倉儲分區控制表 WHERE 倉名編號 = 'R7Z1'"))
        Assert.Equal({"新增完成!!", "存檔完成!!", "刪除完成!!"}, Ui.Messages)
        Assert.Equal(-1, Ui.Run(Function() RowOf(Z().倉儲分區_dgv, "倉名編號", "R7Z1")))
        ' A name with an apostrophe is stored exactly as typed.
        Zone("7", "R7Z4", "R7's倉")
        Click(Function() Z().新增_bt)
        Assert.Equal("7/R7Z4/R7's倉/False", Rows("SELECT 倉級, 倉名編號, 倉名, CXL FROM 倉儲分區控制表 WHERE 倉名編號 = 'R7Z4'"))
    End Sub

    <Fact>
    Public Sub A_duplicate_zone_or_zone_name_is_refused()
        ' Two zones exist: R7Z2 named R7丁倉 and R7Z3 named R7戊倉.
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES ('7', 'R7Z2', N'R7丁倉', 0), ('7', 'R7Z3', N'R7戊倉', 0)")
        Session.LoginAsAdmin()
        Session.OpenMenu("倉儲分區控制表")
        Zone("7", "R7Z2", "R7丁倉")
        ' Adding a zone code that already exists is refused with 資料重複!!.
        Click(Function() Z().新增_bt)
        Zone("7", "R7Z3", "R7丁倉")
        ' Renaming R7Z3 to the name R7Z2 already uses is refused with 倉名重複!!.
        Click(Function() Z().修改_bt)
        Assert.Equal({"資料重複!!", "倉名重複!!"}, Ui.Messages)
        ' Neither refused action changed either row.
        Assert.Equal("R7Z2/R7丁倉;R7Z3/R7戊倉", Rows("SELECT 倉名編號, 倉名 FROM 倉儲分區控制表 WHERE 倉名編號 IN ('R7Z2', 'R7Z3') ORDER BY 倉名編號"))
    End Sub
#End Region

#Region "rules"
    ''' <summary>Receiving part of a PO flags every requisition that names the PO, and only those.</summary>
    <Fact>
    Public Sub Receipt_flags_reach_every_requisition_of_the_po_and_no_other()
        ApprovedPo("R7-PO-R1")
        ApprovedPo("R7-PO-R2")
        ' A second requisition names the same PO, so the flag has to reach both.
        Db.Query("INSERT INTO 請購單控制表 (請購單號, 合約號, 已採購, 已收貨, 採購單號) VALUES ('R7-PO-R1-REQ2', 'R7-PO-R1-C', 1, 0, 'R7-PO-R1')")
        Open()
        SelectPo("R7-PO-R1")
        Tick(Function() F().明細_dgv, "項次1", "02")
        Click(Function() F().直送工地_bt)
        ' In the LIKE pattern, _ matches one character, so R1 and R2 are covered. Only R1's two
        ' requisitions become received.
        Assert.Equal("R7-PO-R1-REQ/True;R7-PO-R1-REQ2/True;R7-PO-R2-REQ/False",
                     Rows("SELECT 請購單號, 已收貨 FROM 請購單控制表 WHERE 請購單號 LIKE 'R7-PO-R_-REQ%' ORDER BY 請購單號"))
        Assert.True(Ui.Run(Function() RowOf(F().已核准_dgv, "採購單號", "R7-PO-R1") >= 0), "a PO with an open line stays listed")
    End Sub

    ''' <summary>
    ''' A slip takes the first free WH-yyyyMMdd-NNN (three digits); its lines take the serial after the highest
    ''' 資料流水號, WH + nine digits.
    ''' </summary>
    <Fact>
    Public Sub Slip_and_line_numbers_continue_their_sequences()
        ApprovedPo("R7-PO-S", "1, 0")
        Dim added As New List(Of String)
        ' Numbers 001 to 020 of today are made to exist. Only those this test inserts are
        ' recorded, so the cleanup removes nothing that was there before.
        For n = 1 To 20
            Dim no = "WH-" & Today8 & "-" & n.ToString("000")
            If Db.Query("SELECT 執行單號 FROM 倉儲明細執行單號 WHERE 執行單號 = @p0", no).Rows.Count = 0 Then
                Db.Query("INSERT INTO 倉儲明細執行單號 (執行單號) VALUES (@p0)", no)
                added.Add(no)
            End If
        Next
        ' With WH500000041 as the highest serial, the two lines added below are expected to take
        ' 042 and 043.
        Db.Query("INSERT INTO 倉儲明細表 (資料流水號, 執行單號, 狀態, 採購單號, 倉庫作業) VALUES ('WH500000041', 'R7-OLD', '', '', '')")
        Try
            Open()
            PutawayTab()
            Pick(Function() F().倉名_cb, "R7主倉")
            Click(Function() F().開立指定入庫單_bt)
            ' With 001 to 020 taken, 021 is the first free number.
            Assert.Equal("WH-" & Today8 & "-021", Ui.Run(Function() F().指定入庫單號_tb.Text))
            Tick(Function() F().未入庫_dgv, "採購單號", "R7-PO-S", "項次", "01")
            Tick(Function() F().未入庫_dgv, "採購單號", "R7-PO-S", "項次", "02")
            Click(Function() F().選定內容加入指定入庫申請單_bt)
            Assert.Equal("WH500000042/R7G-001-0001;WH500000043/R7G-001-0002", Rows("SELECT 資料流水號, 料號 FROM 倉儲明細表 WHERE 採購單號 = 'R7-PO-S' ORDER BY 資料流水號"))
        Finally
            ' Both line serials start with WH5, so this removes the seeded row and the two lines.
            Db.Query("DELETE FROM 倉儲明細表 WHERE 資料流水號 LIKE 'WH5%'")
            For Each no In added
                Db.Query("DELETE FROM 倉儲明細執行單號 WHERE 執行單號 = @p0", no)
            Next
        End Try
    End Sub
#End Region
End Class

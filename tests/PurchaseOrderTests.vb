Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Price inquiry 採購單詢價 and PO editing 採購單編輯, opened from the main menu
''' against the stand-in. Materials, an approved requisition, suppliers and older POs (the price
''' history) are set up as 物料資料庫, 請購單申請/請購單核准, 供應商管理 and earlier POs write them.
''' </summary>
Public Class PurchaseOrderTests

    ''' <summary>One material with two part numbers (tag-1, tag-2), a warehouse, an approved requisition
    ''' Q+tag with both parts (10 and 20 PCS), and supplier S+tag in category 五金+tag.</summary>
    Private Shared Function Seed() As String
        Dim t = "P6" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
        Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES (@p0, @p1, N'', N'PCS')", "G" & t, "R" & t)
        Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (@p0, @p1, N'繁體中文', @p2)", "G" & t, "R" & t, "螺絲" & t)
        Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES (@p0, @p1, @p2, N'SQLB03', @p3)", "G" & t, "R" & t, "螺絲" & t, "H" & t)
        Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (@p0, N'繁體中文', N'尺寸', N'材質', N'', N'', N'', N'', N'', N'')", "H" & t)
        Dim png As New MemoryStream
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        Db.Query("INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) VALUES (N'PG00000000', @p0, @p1, N'1', @p2)", "G" & t, "R" & t, png.ToArray())
        Db.Query("INSERT INTO 倉儲分區控制表 (倉級, 倉名編號, 倉名, CXL) VALUES (N'1', @p0, @p1, 0)", "W" & t, "倉" & t)
        Db.Query("INSERT INTO 請購單控制表 (請購單號, 申請人, 申請日期, 核准人, 核准日期, 已採購, 已收貨, 採購單號, 合約號, 備註, 乙方, 甲方, 立約日, 序號) " &
                 "VALUES (@p0, N'系統管理員', N'2024/08/01', N'系統管理員', N'2024/08/02', 0, 0, N'', @p1, N'', N'', N'', N'', N'')", "Q" & t, "C" & t)
        For Each p In {1, 2}
            Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, 圖檔編號, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (@p0, @p1, @p2, N'', @p3, N'SUS304', N'', N'', N'', N'', N'', N'')", t & "-" & p, "G" & t, "R" & t, p & "0mm")
            Db.Query("INSERT INTO 請購單明細表 (請購單號, 品名, 規格, 備註, 數量, 單位, 用途, 項次, 群組碼, 群組原則, 料號) " &
                     "VALUES (@p0, @p1, @p2, N'', @p3, N'PCS', @p4, @p5, @p6, @p7, @p8)", "Q" & t, "螺絲" & t, p & "0mm、SUS304", p * 10, "W" & t, "0" & p, "G" & t, "R" & t, t & "-" & p)
        Next
        Db.Query("INSERT INTO 供應商類別 (編碼, 語言, 類別) VALUES (@p0, N'繁體中文', @p1)", "K" & t, "五金" & t)
        Db.Query("INSERT INTO 供應商資料表 (供應商編碼, 供應商簡稱, 公司名, 公司地址, 公司電話1, 公司傳真1, 聯繫人1郵箱, 付款條件) " &
                 "VALUES (@p0, @p1, @p2, N'台北市1號', N'02-1234', N'02-5678', N'a@b.tw', N'月結30天')", "S" & t, "K" & t, "公司" & t)
        Return t
    End Function

    ''' <summary>A PO of an earlier requisition as 採購單編輯 stores it, one line per (part, quantity, price).</summary>
    Private Shared Sub SeedPo(po As String, supplier As String, approved As String, t As String, ParamArray lines As Object())
        Db.Query("INSERT INTO 採購單控制表 (採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 簽名檔編號, 驗證碼, 請購單號, DISC, 稅, PPN, 手動號碼) " &
                 "VALUES (@p0, @p1, N'2024/09/01', N'倉', N'', N'', N'系統管理員', N'2024/08/03', N'', @p2, N'', N'', @p3, 5, 1, 10, N'')", po, supplier, approved, "Q-" & po)
        For i = 0 To lines.Length - 1 Step 3
            Db.Query("INSERT INTO 採購單明細表 (採購單號, 合約號, 品名, 規格, 備註, 數量, 單位, 單價, 項次, 已收貨, 群組碼, 料號原則, 料號, 已入庫, 已申請入庫, 請購單號, 申請人) " &
                     "VALUES (@p0, @p1, N'螺絲', N'', N'', @p2, N'PCS', @p3, @p4, 0, @p5, @p6, @p7, 0, 0, @p8, N'系統管理員')",
                     po, "C" & t, lines(i + 1), lines(i + 2), (i \ 3 + 1).ToString("00"), "G" & t, "R" & t, lines(i), "Q-" & po)
        Next
    End Sub

    Private Shared Function Open(Of T As Form)(name As String) As T
        Session.LoginAsAdmin()
        全域變數.低網速模式 = False   ' pictures on, as a start without GASTYLE.txt has it
        Session.OpenMenu(name)
        Dim f = Ui.Run(Function() CType(Application.OpenForms(name), T))
        ' Both forms load their lists from a timer once shown; the PO list is the last one bound.
        Dim pos = Ui.Run(Function() CType(f.Controls.Find("採購單_dgv", True)(0), DataGridView))
        Ui.WaitFor(Function() pos.DataSource IsNot Nothing)
        Return f
    End Function

    Private Shared Function RowOf(grid As DataGridView, column As Object, value As String) As Integer
        Return Ui.Run(Function() grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(column).Value.ToString = value).Index)
    End Function

    Private Shared Function Cells(grid As DataGridView, column As String) As String()
        Return Ui.Run(Function() grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(column).Value.ToString()).ToArray())
    End Function

    ''' <summary>採購單編輯 with the requisition picked (mode A), as a user clicks it in 請購單_dgv.</summary>
    Private Shared Function EditRequisition(t As String) As 採購單編輯
        Dim f = Open(Of 採購單編輯)("採購單編輯")
        Dim r = RowOf(f.請購單_dgv, 0, "Q" & t)
        Ui.Run(Sub() Ui.ClickCell(f.請購單_dgv, r, 0))
        Return f
    End Function

    ''' <summary>Types a price into a line and ticks it, the way a user clicks the cells.</summary>
    Private Shared Sub Price(f As 採購單編輯, row As Integer, price As Decimal, Optional tick As Boolean = True)
        Ui.Run(Sub()
                   f.明細_dgv.Rows(row).Cells("單價").Value = price
                   If f.明細_dgv.Columns.Contains("已採購") Then f.明細_dgv.Rows(row).Cells("已採購").Value = tick
                   Ui.ClickCell(f.明細_dgv, row, "單價")
               End Sub)
    End Sub

    Private Shared Sub PickSupplier(f As 採購單編輯, t As String)
        Ui.Run(Sub()
                   f.類別管理_cb.SelectedItem = "五金" & t
                   f.廠商_cb.SelectedItem = "公司" & t
               End Sub)
    End Sub

    ' ------------------------------------------------------------------ 採購單詢價

    ''' <summary>The approved requisition's lines awaiting purchase, spec text joined.</summary>
    <Fact>
    Public Sub Inquiry_lists_requisition_lines_awaiting_purchase()
        Dim t = Seed()
        Db.Query("UPDATE 請購單明細表 SET 已採購 = 1 WHERE 料號 = @p0", t & "-2")
        Dim f = Open(Of 採購單詢價)("採購單詢價")
        Dim mine = Ui.Run(Function() f.請購_dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells("請購單號").Value.ToString = "Q" & t).Select(Function(r) r.Cells("規格").Value.ToString).ToArray())
        Assert.Equal({"10mm、SUS304"}, mine)
        ' HX1 alone ticked lists only the requisitions of HX contracts
        Ui.Run(Sub() Ui.Raise(f.HX1_ch, "OnClick", EventArgs.Empty))
        Assert.Equal({False, True, False}, Ui.Run(Function() {f.ALL1_ch.Checked, f.HX1_ch.Checked, f.PGS1_ch.Checked}))
        Assert.DoesNotContain("Q" & t, Cells(f.請購_dgv, "請購單號"))
    End Sub

    ''' <summary>An open PO's lines; a line's price history as weighted average, then latest.</summary>
    <Fact>
    Public Sub Inquiry_shows_PO_lines_and_their_price_history()
        Dim t = Seed()
        SeedPo("HX" & t & "-OLD1", "S" & t, "2024/01/01", t, t & "-1", 10D, 100D)
        SeedPo("HX" & t & "-OLD2", "S" & t, "2024/06/01", t, t & "-1", 30D, 120D)
        SeedPo("HX" & t & "-NEW", "", "", t, t & "-1", 10D, 0D)
        Dim f = Open(Of 採購單詢價)("採購單詢價")
        Ui.Run(Sub() Ui.ClickCell(f.採購單_dgv, RowOf(f.採購單_dgv, 0, "HX" & t & "-NEW"), 0))
        Assert.Equal({"10mm、SUS304"}, Cells(f.明細_dgv, "規格"))
        Assert.Equal(115D, Ui.Run(Function() CDec(f.明細_dgv.Rows(0).Cells("OUP").Value)))
        Assert.Equal({"01"}, Cells(f.明細1_dgv, "項次"))
        Ui.Run(Sub()
                   f.日期_rb.Checked = True
                   Ui.ClickCell(f.明細_dgv, 0, "品名")
               End Sub)
        Assert.Equal(120D, Ui.Run(Function() CDec(f.價錢_dgv.Rows(0).Cells("單價").Value)))
    End Sub

    ' ------------------------------------------------------------------ 採購單編輯

    ''' <summary>A picked requisition's lines with spec text and price history (OUP); the
    ''' supplier's latest prices.</summary>
    <Fact>
    Public Sub Edit_lists_requisition_lines_with_history_prices()
        Dim t = Seed()
        SeedPo("HX" & t & "-OLD1", "S" & t, "2024/01/01", t, t & "-1", 10D, 100D)
        Db.Query("INSERT INTO 供應商產品清單 (供應商編碼, 料號, 單價, 日期, 備註) VALUES (@p0, @p1, 99, N'2024/07/01', N'')", "S" & t, t & "-2")
        Dim f = EditRequisition(t)
        Assert.Equal({"10mm、SUS304", "20mm、SUS304"}, Cells(f.明細_dgv, "規格"))
        Assert.Equal({"C" & t, "C" & t}, Cells(f.明細_dgv, "合約號"))
        Assert.Equal({"100", "0"}, Cells(f.明細_dgv, "OUP").Select(Function(v) CDec(v).ToString("0")).ToArray())
        PickSupplier(f, t)
        ' the supplier's latest price times the quantity fills the amount of the line that has none
        ' (Set_清單3), and again when the lines are reloaded (Set_明細清單)
        Assert.Equal({"0", "1980"}, Cells(f.明細_dgv, "金額").Select(Function(v) CDec(v).ToString("0")).ToArray())
        Ui.Run(Sub() f.日期_rb.Checked = True)
        Assert.Equal({"0", "1980"}, Cells(f.明細_dgv, "金額").Select(Function(v) CDec(v).ToString("0")).ToArray())
        Assert.Equal("", String.Join(" | ", Ui.Messages))
        ' 詳細資料 names each value by its spec header
        Ui.Run(Sub() Ui.Raise(f.詳細資料2_ch, "OnClick", EventArgs.Empty))
        Assert.StartsWith("尺寸=10mm", Cells(f.明細_dgv, "規格")(0))
    End Sub

    ''' <summary>The price analysis panel lists a part's earlier orders and draws them;
    ''' 日期_rb switches OUP from the weighted average to the latest price.</summary>
    <Fact>
    Public Sub Edit_compares_prices_of_a_part()
        Dim t = Seed()
        SeedPo("HX" & t & "-OLD1", "S" & t, "2024/06/01", t, t & "-1", 30D, 120D)
        SeedPo("HX" & t & "-OLD2", "S" & t, "2024/01/01", t, t & "-1", 10D, 100D, t & "-1", 5D, 0D)
        Dim f = EditRequisition(t)
        Assert.Equal(115D, Ui.Run(Function() CDec(f.明細_dgv.Rows(0).Cells("OUP").Value)))
        Ui.Run(Sub()
                   f.分析工具_bt.PerformClick()
                   Ui.ClickCell(f.明細_dgv, 0, "品名")
               End Sub)
        Assert.Equal({"HX" & t & "-OLD1", "HX" & t & "-OLD2"}, Cells(f.料號_dgv, "採購單號").OrderBy(Function(s) s).ToArray())
        Assert.Equal(2, Ui.Run(Function() f.Chart1.Series("單價").Points.Count))
        Ui.Run(Sub() f.日期_rb.Checked = True)
        Assert.Equal(120D, Ui.Run(Function() CDec(f.明細_dgv.Rows(0).Cells("OUP").Value)))
    End Sub

    ''' <summary>A category narrows the suppliers; a supplier fills its contact data.</summary>
    <Fact>
    Public Sub Edit_chooses_supplier_by_category()
        Dim t = Seed()
        Dim f = EditRequisition(t)
        Ui.Run(Sub() f.類別管理_cb.SelectedItem = "五金" & t)
        Assert.Equal("K" & t, Ui.Run(Function() f.供應商簡稱_tb.Text))
        Assert.Equal({"", "公司" & t}, Ui.Run(Function() f.廠商_cb.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()))
        Ui.Run(Sub() f.廠商_cb.SelectedItem = "公司" & t)
        Assert.Equal({"S" & t, "台北市1號", "02-1234", "02-5678", "a@b.tw", "月結30天"},
                     Ui.Run(Function() {f.供應商編碼_tb.Text, f.地址_tb.Text, f.電話_tb.Text, f.傳真_tb.Text, f.郵件_tb.Text, f.付款條件_tb.Text}))
    End Sub

    ''' <summary>Clearing the supplier of a picked PO; without a PO nothing is cleared.</summary>
    <Fact>
    Public Sub Edit_clears_the_supplier_of_a_PO()
        Dim t = Seed()
        Dim po = "VALMELOR-C-" & t
        SeedPo(po, "S" & t, "", t, t & "-1", 10D, 50D)
        Dim f = Open(Of 採購單編輯)("採購單編輯")
        Ui.Run(Sub() f.清空供應商_bt.PerformClick())
        Assert.Empty(Ui.Messages)
        Ui.Run(Sub() Ui.ClickCell(f.採購單_dgv, RowOf(f.採購單_dgv, 0, po), 0))
        Assert.Equal({"S" & t, "PT ZALRILOR"}, Ui.Run(Function() {f.供應商編碼_tb.Text, f.選擇公司_cb.Text}))
        Ui.Run(Sub() f.清空供應商_bt.PerformClick())
        Assert.Equal("清除完成!!", Ui.LastMessage())
        Assert.Equal("", Db.Scalar("SELECT 供應商編號 FROM 採購單控制表 WHERE 採購單號 = @p0", po))
    End Sub

    ''' <summary>A new PO number for the company, the header, the ticked line
    ''' only, and the requisition marked as bought into it.</summary>
    <Fact>
    Public Sub Edit_creates_a_PO_from_the_ticked_lines()
        Dim t = Seed()
        Dim f = EditRequisition(t)
        PickSupplier(f, t)
        Price(f, 0, 12.5D)
        Ui.Run(Sub()
                   f.選擇公司_cb.Text = "PT MIVENO INDUSTRIAL"
                   f.生成採購單_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Dim po = Ui.Run(Function() f.採購單號_tb.Text)
        Assert.Matches("^VELVANOR-C-" & Format(Today, "yyyyMMdd") & "-\d{3}$", po)
        Dim head = Db.Query("SELECT 供應商編號, 請購單號, 核對員, 詢價員, DISC, 稅, PPN FROM 採購單控制表 WHERE 採購單號 = @p0", po).Rows(0)
        Assert.Equal({"S" & t, "Q" & t, "系統管理員", "系統管理員", "0", "True", "10"},
                     head.ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0"), v.ToString())).ToArray())
        Dim line = Db.Query("SELECT 料號, 數量, 單價, 合約號, 請購單號, 項次 FROM 採購單明細表 WHERE 採購單號 = @p0", po)
        Assert.Equal(1, line.Rows.Count)
        Assert.Equal({t & "-1", "10", "12.5", "C" & t, "Q" & t, "01"}, line.Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##"), v.ToString())).ToArray())
        Assert.Equal({"True", "False"}, Db.Query("SELECT 已採購 FROM 請購單明細表 WHERE 請購單號 = @p0 ORDER BY 項次", "Q" & t).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
        Assert.Equal(po, Db.Scalar("SELECT 採購單號 FROM 請購單控制表 WHERE 請購單號 = @p0", "Q" & t))
        Assert.Contains(po, Cells(f.採購單_dgv, "採購單號"))
    End Sub

    ''' <summary>A picked PO keeps its edited price, place, discount and manual number.</summary>
    <Fact>
    Public Sub Edit_saves_the_changes_of_a_PO()
        Dim t = Seed()
        Dim po = "VELVANOR-C-" & t
        SeedPo(po, "S" & t, "", t, t & "-1", 10D, 50D, t & "-2", 20D, 0D)
        Dim f = Open(Of 採購單編輯)("採購單編輯")
        Ui.Run(Sub() Ui.ClickCell(f.採購單_dgv, RowOf(f.採購單_dgv, 0, po), 0))
        Assert.Equal({"50", "0"}, Cells(f.明細_dgv, "單價").Select(Function(v) CDec(v).ToString("0")).ToArray())
        Price(f, 1, 7D)
        Ui.Run(Sub()
                   f.使用地點_tb.Text = "工地B"
                   f.手動號碼_tb.Text = "M-77"
                   f.折扣比_tb.Text = "3"
                   f.生成採購單_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Assert.Equal({"工地B", "M-77", "3"}, Db.Query("SELECT 使用地點, 手動號碼, DISC FROM 採購單控制表 WHERE 採購單號 = @p0", po).Rows(0).ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0"), v.ToString())).ToArray())
        Assert.Equal({"50", "7"}, Db.Query("SELECT 單價 FROM 採購單明細表 WHERE 採購單號 = @p0 ORDER BY 項次", po).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0")).ToArray())
    End Sub

    ''' <summary>Line amounts, discount on the sum, tax on the discounted sum, the total; the
    ''' selected amounts summed into the main form's 合計_TSSL.</summary>
    <Fact>
    Public Sub Edit_totals_with_discount_and_tax()
        Dim t = Seed()
        Dim f = EditRequisition(t)
        Price(f, 0, 100D)
        Price(f, 1, 50D)
        Ui.Run(Sub() f.折扣比_tb.Text = "5")
        ' 10 x 100 + 20 x 50 = 2000; 5 % off = 100; 10 % tax on 1900 = 190; 2000 - 100 + 190 = 2090.
        Assert.Equal({"100", "190", "2,090"}, Ui.Run(Function() {f.折扣金額_tb.Text, f.稅金金額_tb.Text, f.總金額_tb.Text}))
        Ui.Run(Sub() f.稅金比_tb.Text = "")
        Assert.Equal({"0", "1,900"}, Ui.Run(Function() {f.稅金金額_tb.Text, f.總金額_tb.Text}))
        Ui.Run(Sub() f.稅金計算_ch.Checked = False)
        Assert.Equal({"0", "1,900"}, Ui.Run(Function() {f.稅金金額_tb.Text, f.總金額_tb.Text}))
        Ui.Run(Sub()
                   f.明細_dgv.ClearSelection()
                   f.明細_dgv.Rows(0).Cells("金額").Selected = True
                   f.明細_dgv.Rows(1).Cells("金額").Selected = True
                   Ui.Raise(f.明細_dgv, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
               End Sub)
        Assert.Equal("Total : 2,000", Ui.Run(Function() Ui.Forms.FH_ERP_SYS.合計_TSSL.Text))
    End Sub

    ''' <summary>The picked PO as an inquiry sheet through Excel: header block, column titles
    ''' in row 11, the lines from row 12, the logo at A1.</summary>
    <Fact>
    Public Sub Edit_prints_the_inquiry_sheet()
        Dim t = Seed()
        Dim po = "VELVANOR-C-" & t
        SeedPo(po, "S" & t, "", t, t & "-1", 10D, 50D)
        Dim dir = Path.Combine(Path.GetTempPath(), "p6print-" & t)
        Environment.SetEnvironmentVariable("EXCEL_PRINT_DIR", dir)
        Dim f = Open(Of 採購單編輯)("採購單編輯")
        Ui.Run(Sub()
                   Ui.ClickCell(f.採購單_dgv, RowOf(f.採購單_dgv, 0, po), 0)
                   f.列印成詢價單_bt.PerformClick()
               End Sub)
        Dim rows = File.ReadAllLines(Directory.GetFiles(dir).Single()).Select(Function(l) l.Split(","c)).ToArray()
        Assert.Equal({"詢價單", "PT MIVENO INDUSTRIAL"}, {rows(5)(0), rows(5)(4)})
        Assert.Equal({"採購單號", po, "公司" & t}, {rows(6)(0), rows(6)(1), rows(7)(1)})
        Assert.Equal("No,料號,品名,規格,單位,數量,單價,備註", String.Join(",", rows(10).Take(8)))
        Assert.Equal({"01", t & "-1", "10mm、SUS304", "PCS"}, {rows(11)(0), rows(11)(1), rows(11)(3), rows(11)(4)})
        Assert.StartsWith("#picture,A1", rows.Last()(0) & "," & rows.Last()(1))
    End Sub

    ' ------------------------------------------------------------------ rules and error paths

    ''' <summary>PO numbers are prefix-C-yyyyMMdd-NNN with the company's prefix; the first free
    ''' three-digit number of the day is taken.</summary>
    <Fact>
    Public Sub New_PO_number_is_the_first_free_one_of_the_company_and_day()
        Dim t = Seed()
        Dim prefix = "VALMELOR-C-" & Format(Today, "yyyyMMdd") & "-"
        Dim used = Db.Query("SELECT 採購單號 FROM 採購單控制表 WHERE 採購單號 LIKE @p0", prefix & "%").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToList()
        Dim free = Enumerable.Range(1, 999).First(Function(n) Not used.Contains(prefix & n.ToString("000")))
        ' the next one is taken already, so the one after is not skipped to
        If Not used.Contains(prefix & (free + 1).ToString("000")) Then SeedPo(prefix & (free + 1).ToString("000"), "", "", t)
        Dim f = EditRequisition(t)
        Price(f, 0, 1D)
        Ui.Run(Sub()
                   f.選擇公司_cb.Text = "PT ZALRILOR"
                   f.生成採購單_bt.PerformClick()
               End Sub)
        Assert.Equal(prefix & free.ToString("000"), Ui.Run(Function() f.採購單號_tb.Text))
    End Sub

    ''' <summary>Without a company the code makes no number and saves nothing.</summary>
    <Fact>
    Public Sub No_company_creates_no_PO()
        Dim t = Seed()
        Dim f = EditRequisition(t)
        PickSupplier(f, t)
        Price(f, 0, 12D)
        Ui.Run(Sub() f.生成採購單_bt.PerformClick())
        Assert.Empty(Ui.Messages)
        Assert.Equal("", Ui.Run(Function() f.採購單號_tb.Text))
        Assert.Equal(0, Db.Query("SELECT 採購單號 FROM 採購單控制表 WHERE 請購單號 = @p0", "Q" & t).Rows.Count)
        Assert.Equal(0, Db.Query("SELECT 請購單號 FROM 請購單明細表 WHERE 請購單號 = @p0 AND 已採購 = 1", "Q" & t).Rows.Count)
    End Sub
End Class

Imports System.IO

''' <summary>
''' PO approval chain (採購單初級審核 → 採購單一級核准 → 採購單二級核准) and PO history 採購單歷史檔案 with its
''' print. The POs themselves come from 採購單編輯, so they are written
''' here as SQL_採購單控制表_新增 / SQL_採購單明細表_新增 write them.
''' </summary>
Public Class PoApprovalTests
    Private Const 甲 As String = "P8S-A", 甲名 As String = "P8甲建材行"
    Private Const 乙 As String = "P8S-B", 乙名 As String = "P8乙五金行"
    Private Const 簽名 As String = "P8SIG01"
    Private Shared 序號 As Integer

    ''' <summary>Suppliers, one material with its spec headings, and the admin's signature (other forms' data).</summary>
    Private Shared Sub 基本資料()
        If CInt(Db.Scalar("SELECT COUNT(*) FROM 供應商資料表 WHERE 供應商編碼 = @p0", 甲)) > 0 Then Return
        For Each s In {({甲, 甲名, "泗水路1號"}), ({乙, 乙名, "雅加達路2號"})}
            Db.Query("INSERT INTO 供應商資料表 (供應商編碼, 供應商簡稱, 公司名, 公司地址, 公司電話1, 公司傳真1, 聯繫人1郵箱, 付款條件) VALUES (@p0, @p1, @p1, @p2, N'031-111', N'031-222', N'p8@x.id', N'月結30天')", s(0), s(1), s(2))
        Next
        Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES (N'P8G', N'P8G-001', N'', N'PCS')")
        Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'P8G', N'P8G-001', N'繁體中文', N'P8鋼筋')")
        Db.Query("INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) VALUES (N'PG00000000', N'P8G', N'P8G-001', N'1', @p0)", 圖())
        Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES (N'P8G', N'P8G-001', N'P8鋼筋', N'P8K', N'P8H')")
        Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, 排序, 圖檔編號, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (N'P8G-001-01', N'P8G', N'P8G-001', N'1', N'', N'10mm', N'SD280', N'', N'', N'', N'', N'', N'')")
        For Each l In {({"繁體中文", "直徑", "材質"}), ({"Indonesian", "Diameter", "Bahan"})}
            Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (N'P8H', @p0, @p1, @p2, N'', N'', N'', N'', N'', N'')", l(0), l(1), l(2))
        Next
        Db.Query("INSERT INTO HX主管簽名檔管理 (圖片流水號, 簽名檔人名, 簽名檔圖片) VALUES (@p0, N'系統管理員', @p1)", 簽名, 圖())
    End Sub

    Private Shared Function 圖() As Byte()
        Using b As New Drawing.Bitmap(8, 8), m As New MemoryStream
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' A PO as 採購單編輯 saves it (header + lines; 核准, 一級核准 blank), then moved to a later state
    ''' the way the approval SQL writes it: "核對" (checked), "一級" (first level, awaiting the second),
    ''' "核准" (approved, verification code 驗證碼), "作廢" (voided).
    ''' </summary>
    Private Shared Function 新採購單(供應商 As String, 單價 As Decimal, Optional 狀態 As String = "", Optional 驗證碼 As String = "") As String
        基本資料()
        序號 += 1
        Dim no = "P8PO-C-" & Now.ToString("MMddHHmmss") & "-" & 序號.ToString("000")
        Db.Query("INSERT INTO 採購單控制表 (採購單號, 供應商編號, 需求日期, 使用地點, 核對員, 核對日期, 詢價員, 尋價日期, 核准, 核准日期, 簽名檔編號, 驗證碼, 請購單號, DISC, 稅, PPN, 採購員, 採購日期, 已會計, 已出納, 現金, 備用金, 公帳, 一級核准, 一級核准核准日期, 一級核准簽名檔編號) " &
                 "VALUES (@p0, @p1, N'2024/09/30', N'P8工地', N'', N'', N'採購甲', N'2024/09/01', N'', N'', N'', N'', N'P8RQ-001', N'0', N'0', N'10', N'', N'', N'0', N'0', N'0', N'0', N'0', N'', N'', N'')", no, 供應商)
        For i = 1 To 2
            Db.Query("INSERT INTO 採購單明細表 (採購單號, 合約號, 品名, 規格, 備註, 數量, 單位, 單價, 項次, 已收貨, 群組碼, 料號原則, 料號, 已入庫, 已申請入庫, 請購單號, 申請人) " &
                     "VALUES (@p0, N'', N'P8鋼筋', N'10mm', @p1, N'10', N'PCS', @p2, @p3, N'0', N'P8G', N'P8G-001', N'P8G-001-01', N'0', N'0', N'P8RQ-001', N'申請甲')", no, "行" & i, 單價, "0" & i)
        Next
        If 狀態 <> "" Then Db.Query("UPDATE 採購單控制表 SET 核對員 = N'系統管理員', 核對日期 = N'2024/09/02' WHERE 採購單號 = @p0", no)
        If 狀態 = "一級" OrElse 狀態 = "核准" Then Db.Query("UPDATE 採購單控制表 SET 一級核准 = N'系統管理員', 一級核准核准日期 = N'2024/09/03', 一級核准簽名檔編號 = @p1 WHERE 採購單號 = @p0", no, 簽名)
        If 狀態 = "核准" Then Db.Query("UPDATE 採購單控制表 SET 核准 = N'系統管理員', 核准日期 = N'2024/09/03', 簽名檔編號 = @p1, 驗證碼 = @p2 WHERE 採購單號 = @p0", no, 簽名, 驗證碼)
        If 狀態 = "作廢" Then Db.Query("UPDATE 採購單控制表 SET 核准 = N'作廢-系統管理員' WHERE 採購單號 = @p0", no)
        Return no
    End Function

    Private Shared Function 欄(no As String, 欄名 As String) As String
        Return Db.Scalar("SELECT " & 欄名 & " FROM 採購單控制表 WHERE 採購單號 = @p0", no).ToString()
    End Function

    Private Shared Function 列(grid As DataGridView, no As String) As Integer
        For i = 0 To grid.Rows.Count - 1
            If grid.Rows(i).Cells("採購單號").Value.ToString() = no Then Return i
        Next
        Return -1
    End Function


    ''' <summary>Logs in and opens the form from the main menu; returns the open form.</summary>
    Private Shared Function 開啟表單(Of T As Form)(formName As String) As T
        Session.LoginAsAdmin()
        Session.OpenMenu(formName)
        Return Ui.Run(Function() CType(Application.OpenForms(formName), T))
    End Function

    ''' <summary>
    ''' Opens 採購單歷史檔案: its start (計算分流01) sets the company category, which opens the supplier
    ''' pick list (closed here without a choice), then fills the lists.
    ''' </summary>
    Private Shared Function 開啟歷史檔案() As 採購單歷史檔案
        選清單("")
        Dim f = 開啟表單(Of 採購單歷史檔案)("採購單歷史檔案")
        Assert.True(Ui.WaitFor(Function() f.已核准_dgv.Columns.Count > 0 AndAlso Not f.計算分流01.Enabled))
        Return f
    End Function

    ''' <summary>Answers the next pick list (下拉清單_2) with the entry's button, or closes it for "".</summary>
    Private Shared Sub 選清單(文字 As String)
        Ui.WhenShown(Of 下拉清單_2)(Sub(d)
                                     If 文字 = "" Then d.Close() Else d.清單_flp.Controls.OfType(Of Button)().First(Function(b) b.Text = 文字).PerformClick()
                                 End Sub)
    End Sub

    ''' <summary>Clicks the PO's row in the grid (the row must be there).</summary>
    Private Shared Sub 點選(grid As DataGridView, no As String)
        Ui.Run(Sub()
                   Dim r = 列(grid, no)
                   Assert.True(r >= 0, no & " not listed in " & grid.Name)
                   Ui.ClickCell(grid, r, "採購單號")
               End Sub)
    End Sub

    Private Shared Function 列出(grid As DataGridView, no As String) As Boolean
        Return Ui.Run(Function() 列(grid, no) >= 0)
    End Function

    ''' <summary>Picks this test's signature in the approval form's signature list.</summary>
    Private Shared Sub 選簽名(grid As DataGridView)
        Ui.Run(Sub() Ui.ClickCell(grid, grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value.ToString() = 簽名).Index, 0))
    End Sub

    Private Shared ReadOnly 今天 As String = Format(Today, "yyyy/MM/dd")

    ' ---- 採購單歷史檔案 ----

    <Fact>
    Public Sub 歷史檔案_開啟時把空的轉財務金額歸零()
        Dim no = 新採購單(甲, 100, "核准", "P8V-100")
        Assert.Equal("", 欄(no, "轉財務金額"))
        開啟歷史檔案()
        Assert.Equal(0, Val(欄(no, "轉財務金額")))
    End Sub

    <Fact>
    Public Sub 歷史檔案_已核准清單依供應商篩選()
        Dim a = 新採購單(甲, 100, "核准", "P8V-101A")
        Dim b = 新採購單(乙, 100, "核准", "P8V-101B")
        Dim f = 開啟歷史檔案()
        Assert.True(列出(f.已核准_dgv, a) AndAlso 列出(f.已核准_dgv, b))
        選清單(乙名)
        Ui.Run(Sub() Ui.Raise(f.供應商_cb, "OnClick", EventArgs.Empty))
        Assert.Equal(乙名, Ui.Run(Function() f.供應商_cb.Text))
        Assert.True(列出(f.已核准_dgv, b))
        Assert.False(列出(f.已核准_dgv, a))
    End Sub

    <Fact>
    Public Sub 歷史檔案_已作廢單據的明細規格與含折扣稅金的總額()
        Dim no = 新採購單(乙, 100, "作廢")
        Db.Query("UPDATE 採購單控制表 SET DISC = 10, 稅 = 1, PPN = 11 WHERE 採購單號 = @p0", no)
        Dim f = 開啟歷史檔案()
        Assert.False(列出(f.已核准_dgv, no))
        點選(f.已作廢_dgv, no)
        Assert.Equal(乙名, Ui.Run(Function() f.廠商_cb.Text))
        Assert.Equal({"10mm、SD280", "10mm、SD280"}, Ui.Run(Function() f.明細_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("規格").Value.ToString()).ToArray()))
        ' 2,000 less 10% is 1,800; 11% tax on that is 198
        Assert.Equal({"200", "198", "1,998"}, Ui.Run(Function() {f.折扣金額_tb.Text, f.稅金金額_tb.Text, f.總金額_tb.Text}))
    End Sub

    <Fact>
    Public Sub 歷史檔案_首次列印記下採購員並印出採購單()
        Dim no = 新採購單(甲, 100, "核准", "P8V-103")
        Dim dir = 列印資料夾()
        Dim f = 開啟歷史檔案()
        點選(f.已核准_dgv, no)
        Ui.Run(Sub() f.確認列印_bt.PerformClick())
        Assert.Equal("系統管理員", 欄(no, "採購員"))
        Assert.Equal(CStr(Today), 欄(no, "採購日期"))
        Dim csv = File.ReadAllLines(Directory.GetFiles(dir).Single())
        Assert.StartsWith("採購單號," & no & ",", csv(1))
        Assert.StartsWith("採購員,系統管理員,", csv(7))
        Assert.StartsWith("No,品名,規格,備註,數量,單位,單價,金額", csv(10))
        Assert.StartsWith("01,P8鋼筋,10mm、SD280,行1,", csv(11))
        Assert.Contains(csv, Function(l) l.EndsWith(",總金額,""2,000"""))
    End Sub

    Private Shared Function 列印資料夾() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "p8print-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("EXCEL_PRINT_DIR", dir)
        Return dir
    End Function

    ' ---- the approval chain ----

    <Fact>
    Public Sub 初級審核_審核記下核對員()
        Dim no = 新採購單(甲, 100)
        Dim f = 開啟表單(Of 採購單初級審核)("採購單初級審核")
        點選(f.採購單清單_dgv, no)
        Assert.Equal(2, Ui.Run(Function() f.明細_dgv.Rows.Count))
        Ui.Run(Sub() f.審核_bt.PerformClick())
        Assert.Equal("審核完成!!", Ui.LastMessage())
        Assert.Equal({"系統管理員", 今天}, {欄(no, "核對員"), 欄(no, "核對日期")})
        Assert.False(列出(f.採購單清單_dgv, no))
    End Sub

    <Fact>
    Public Sub 初級審核_存檔只改抬頭_核對才送一級()
        Dim no = 新採購單(甲, 100)
        Db.Query("UPDATE 採購單控制表 SET 手動號碼 = N'M-1' WHERE 採購單號 = @p0", no)
        Dim f = 開啟表單(Of 採購單初級審核)("採購單初級審核")
        點選(f.採購單清單_dgv, no)
        Assert.Equal("M-1", Ui.Run(Function() f.手動號碼_tb.Text))
        Ui.Run(Sub()
                   f.使用地點_tb.Text = "P8二號工地"
                   f.存檔_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Assert.Equal({"P8二號工地", "M-1", ""}, {欄(no, "使用地點"), 欄(no, "手動號碼"), 欄(no, "核對員")})
        Assert.True(列出(f.採購單清單_dgv, no))
        Ui.Run(Sub() f.核對_bt.PerformClick())
        Assert.Equal("核對完成!!", Ui.LastMessage())
        Assert.Equal({"系統管理員", 今天, "P8二號工地"}, {欄(no, "核對員"), 欄(no, "核對日期"), 欄(no, "使用地點")})
        Assert.False(列出(f.採購單清單_dgv, no))
    End Sub

    Private Shared Function 基數() As Decimal
        Return CDec(Db.Scalar("SELECT 建築採購二級 FROM 系統預設值"))
    End Function

    ''' <summary>A PO whose total (2 lines of 10) equals 建築採購二級 needs only the first level: it is approved at once.</summary>
    <Fact>
    Public Sub 一級核准_總價不超過基數時直接核准()
        Dim no = 新採購單(甲, 基數() / 20, "核對")
        Dim 碼 = "P8V-1-" & Now.Ticks
        Dim f = 開啟表單(Of 採購單一級核准)("採購單一級核准")
        選簽名(f.簽名檔_dgv)
        Assert.NotNull(Ui.Run(Function() f.簽名檔_pb.Image))
        點選(f.採購單清單_dgv, no)
        Ui.Run(Sub()
                   f.驗證碼_tb.Text = 碼
                   f.核准_bt.PerformClick()
               End Sub)
        Assert.Equal("核准完成!!", Ui.LastMessage())
        Assert.Equal({"系統管理員", 今天, 簽名, "系統管理員", 今天, 簽名, 碼},
                     {欄(no, "一級核准"), 欄(no, "一級核准核准日期"), 欄(no, "一級核准簽名檔編號"), 欄(no, "核准"), 欄(no, "核准日期"), 欄(no, "簽名檔編號"), 欄(no, "驗證碼")})
        Assert.False(列出(f.採購單清單_dgv, no))
    End Sub

    ''' <summary>Above 建築採購二級 the first level only signs; the PO then waits in 採購單二級核准.</summary>
    <Fact>
    Public Sub 一級核准_總價超過基數時等二級核准()
        Dim no = 新採購單(甲, 基數() / 20 + 1, "核對")
        Dim f = 開啟表單(Of 採購單一級核准)("採購單一級核准")
        選簽名(f.簽名檔_dgv)
        點選(f.採購單清單_dgv, no)
        Ui.Run(Sub() f.核准_bt.PerformClick())
        Assert.Equal("核准完成!!", Ui.LastMessage())
        Assert.Equal({"系統管理員", 簽名, "", "", ""}, {欄(no, "一級核准"), 欄(no, "一級核准簽名檔編號"), 欄(no, "核准"), 欄(no, "簽名檔編號"), 欄(no, "驗證碼")})
        Dim g = 開啟表單(Of 採購單二級核准)("採購單二級核准")
        Assert.True(列出(g.採購單清單_dgv, no))
    End Sub

    <Fact>
    Public Sub 一級核准_修改抬頭()
        Dim no = 新採購單(甲, 100, "核對")
        Dim f = 開啟表單(Of 採購單一級核准)("採購單一級核准")
        點選(f.採購單清單_dgv, no)
        Ui.Run(Sub()
                   f.使用地點_tb.Text = "P8三號工地"
                   f.折扣比_tb.Text = "5"
                   f.手動號碼_tb.Text = "M-2"
                   f.修改_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Assert.Equal({"P8三號工地", "5", "M-2", ""}, {欄(no, "使用地點"), Val(欄(no, "DISC")).ToString(), 欄(no, "手動號碼"), 欄(no, "核准")})
    End Sub

    <Fact>
    Public Sub 二級核准_寫入核准簽名與驗證碼()
        Dim no = 新採購單(乙, 100, "一級")
        Dim 碼 = "P8V-2-" & Now.Ticks
        Dim f = 開啟表單(Of 採購單二級核准)("採購單二級核准")
        選簽名(f.簽名檔_dgv)
        點選(f.採購單清單_dgv, no)
        Ui.Run(Sub()
                   f.驗證碼_tb.Text = 碼
                   f.核准_bt.PerformClick()
               End Sub)
        Assert.Equal("核准完成!!", Ui.LastMessage())
        Assert.Equal({"系統管理員", 今天, 簽名, 碼}, {欄(no, "核准"), 欄(no, "核准日期"), 欄(no, "簽名檔編號"), 欄(no, "驗證碼")})
        Assert.False(列出(f.採購單清單_dgv, no))
    End Sub

    ' ---- rules ----

    ''' <summary>
    ''' Voiding at each step: 初級審核 marks 核對員 and 核准 (作廢1), the later steps only 核准 (作廢); each
    ''' PO leaves its list and shows in the history's voided list, not among the approved ones.
    ''' </summary>
    <Fact>
    Public Sub 作廢_各級作廢後離開清單並列入已作廢()
        Dim n0 = 新採購單(甲, 100), n1 = 新採購單(甲, 100, "核對"), n2 = 新採購單(甲, 100, "一級")
        Dim 作廢 = "作廢-系統管理員"
        Dim f0 = 開啟表單(Of 採購單初級審核)("採購單初級審核")
        點選(f0.採購單清單_dgv, n0)
        Ui.Run(Sub() f0.作廢_bt.PerformClick())
        Assert.False(列出(f0.採購單清單_dgv, n0))
        Dim f1 = 開啟表單(Of 採購單一級核准)("採購單一級核准")
        點選(f1.採購單清單_dgv, n1)
        Ui.Run(Sub() f1.作廢_bt.PerformClick())
        Assert.False(列出(f1.採購單清單_dgv, n1))
        Dim f2 = 開啟表單(Of 採購單二級核准)("採購單二級核准")
        點選(f2.採購單清單_dgv, n2)
        Ui.Run(Sub() f2.作廢_bt.PerformClick())
        Assert.Equal("作廢完成!!", Ui.LastMessage())
        Assert.False(列出(f2.採購單清單_dgv, n2))
        Assert.Equal({作廢, 作廢, "系統管理員", 作廢, "系統管理員", 作廢},
                     {欄(n0, "核對員"), 欄(n0, "核准"), 欄(n1, "核對員"), 欄(n1, "核准"), 欄(n2, "一級核准"), 欄(n2, "核准")})
        Dim h = 開啟歷史檔案()
        For Each no In {n0, n1, n2}
            Assert.True(列出(h.已作廢_dgv, no))
            Assert.False(列出(h.已核准_dgv, no))
        Next
    End Sub

    ''' <summary>Unchecking 全部資料 lists only approved POs whose total with tax less discount is not yet all passed to finance.</summary>
    <Fact>
    Public Sub 歷史檔案_不勾全部資料時只列未轉完財務的單()
        Dim 未轉 = 新採購單(甲, 100, "核准", "P8V-R1"), 已轉 = 新採購單(甲, 100, "核准", "P8V-R2")
        Db.Query("UPDATE 採購單控制表 SET 轉財務金額 = 2200 WHERE 採購單號 = @p0", 已轉)
        Dim f = 開啟歷史檔案()
        Assert.True(列出(f.已核准_dgv, 已轉))
        Ui.Run(Sub() Ui.Raise(f.全部資料_cb, "OnClick", EventArgs.Empty))
        Assert.False(Ui.Run(Function() f.全部資料_cb.Checked))
        Assert.True(列出(f.已核准_dgv, 未轉))
        Assert.False(列出(f.已核准_dgv, 已轉))
    End Sub

    ''' <summary>A PO printed before keeps its buyer and date; the print shows them.</summary>
    <Fact>
    Public Sub 列印_已列印過的單不改採購員()
        Dim no = 新採購單(乙, 100, "核准", "P8V-R3")
        Db.Query("UPDATE 採購單控制表 SET 採購員 = N'採購乙', 採購日期 = N'2024/09/05' WHERE 採購單號 = @p0", no)
        Dim dir = 列印資料夾()
        Dim f = 開啟歷史檔案()
        點選(f.已核准_dgv, no)
        Ui.Run(Sub() f.確認列印_bt.PerformClick())
        Assert.Equal({"採購乙", "2024/09/05"}, {欄(no, "採購員"), 欄(no, "採購日期")})
        Assert.StartsWith("採購員,採購乙,,,採購日期,2024/09/05,", File.ReadAllLines(Directory.GetFiles(dir).Single())(7))
    End Sub

    ''' <summary>
    ''' The mistakes the forms check for: no PO picked, and a verification code that another PO already
    ''' has (a blank one included: every PO not yet approved has a blank code). Each gives its message
    ''' and writes nothing.
    ''' </summary>
    <Fact>
    Public Sub 沒選單據或驗證碼重複時只出訊息不改資料()
        Dim 用過 = "P8V-USED-" & Now.Ticks
        新採購單(乙, 100, "核准", 用過)
        Dim n1 = 新採購單(乙, 100, "核對"), n2 = 新採購單(乙, 100, "一級")
        Dim f1 = 開啟表單(Of 採購單一級核准)("採購單一級核准")
        Ui.Run(Sub() f1.核准_bt.PerformClick())
        Assert.Equal("沒有選擇資料!!", Ui.LastMessage())
        點選(f1.採購單清單_dgv, n1)
        For Each 碼 In {用過, ""}
            Ui.Run(Sub()
                       f1.驗證碼_tb.Text = 碼
                       f1.核准_bt.PerformClick()
                   End Sub)
            Assert.Equal("資料重複，請從新輸入或檢查?", Ui.LastMessage())
        Next
        Assert.Equal({"", ""}, {欄(n1, "一級核准"), 欄(n1, "核准")})
        Dim f2 = 開啟表單(Of 採購單二級核准)("採購單二級核准")
        點選(f2.採購單清單_dgv, n2)
        Ui.Run(Sub()
                   f2.驗證碼_tb.Text = 用過
                   f2.核准_bt.PerformClick()
               End Sub)
        Assert.Equal("資料重複，請從新輸入或檢查?", Ui.LastMessage())
        Assert.Equal({"", ""}, {欄(n2, "核准"), 欄(n2, "驗證碼")})
        Dim dir = 列印資料夾()
        Dim h = 開啟歷史檔案()
        Ui.Run(Sub() h.確認列印_bt.PerformClick())
        Assert.Equal("沒有選擇資料!!", Ui.LastMessage())
        Assert.Empty(Directory.GetFiles(dir))
    End Sub
End Class

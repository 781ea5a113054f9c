Imports System.Drawing

''' <summary>
''' Suppliers: categories in 供應商類別管理, suppliers and their
''' product prices in 供應商管理, bank changes reviewed in 供應商管理銀行修改審核 with their CC212 notifications.
''' Suppliers and categories are made through these forms. A supplier T9S0000 and a category N0000 are written
''' with Db once, so the codes the forms number from the last one are T9S0001.. and N0001.. whatever codes other
''' classes give their suppliers and categories. The CC212 code and text template are set up with Db (nothing in the program edits LINE_權限一覽表 or
''' LINE_通知內容設定表); the receiver is added through LINE_使用者管理表.
''' </summary>
Public Class SupplierTests
    Private Shared 已準備 As Boolean

    Private Shared Function 標記() As String
        Return "T9" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
    End Function

    ''' <summary>The last supplier and category codes the forms number from: T9S0000 and N0000 (as 新增 starts from
    ''' on an empty table), above the codes other classes write (SP6.., P8S-.., K+tag).</summary>
    Private Shared Sub 準備()
        If 已準備 Then Return
        Db.Query("INSERT INTO 供應商資料表 (供應商編碼, 供應商簡稱, 公司名, 銀行修改) VALUES ('T9S0000', '', N'T9起始', 0)")
        If Db.Query("SELECT 編碼 FROM 供應商類別 WHERE 編碼 LIKE 'N%'").Rows.Count = 0 Then
            Db.Query("INSERT INTO 供應商類別 (編碼, 語言, 類別) VALUES ('N0000', N'繁體中文', N'T9起始')")
        End If
        已準備 = True
    End Sub

    ''' <summary>Logs in and opens 供應商管理 from the menu.</summary>
    Private Shared Function 開啟() As 供應商管理
        Session.LoginAsAdmin()
        準備()
        Session.OpenMenu("供應商管理")
        Return Ui.Run(Function() Ui.Forms.供應商管理)
    End Function

    ''' <summary>Adds a supplier through 新增 with the name, an address with an apostrophe and bank details; returns its code.</summary>
    Private Shared Function 新供應商(f As 供應商管理, 名 As String, 帳號 As String) As String
        Ui.Run(Sub()
                   f.公司名_tb.Text = 名
                   f.地址_tb.Text = "T9路1'號"
                   f.支付對象_tb.Text = 名
                   f.銀行名稱_tb.Text = "T9銀行"
                   f.銀行帳號_tb.Text = 帳號
                   f.銀行支行_tb.Text = "T9分行"
                   f.新增_bt.PerformClick()
               End Sub)
        Assert.Equal("新增完成!!", Ui.LastMessage())
        Return CStr(Db.Scalar("SELECT 供應商編碼 FROM 供應商資料表 WHERE 公司名 = @p0", 名))
    End Function

    ''' <summary>Clicks the row whose cell in the column holds the value (on the UI thread).</summary>
    Private Shared Sub 點(grid As DataGridView, column As Object, value As String)
        Ui.ClickCell(grid, grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = value).Index, column)
    End Sub

    Private Shared Function 列(grid As DataGridView, column As Object) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

    ''' <summary>Opens a dialog from the main menu (ShowDialog, so the click is posted), runs the step on it, closes it.</summary>
    Private Shared Sub 對話(Of T As Form)(步驟 As Action(Of T))
        Ui.WhenShown(Of T)(Sub(x) Return)
        Ui.Run(Sub()
                   Dim m = Session.MenuItem(GetType(T).Name)
                   Ui.Forms.FH_ERP_SYS.BeginInvoke(New MethodInvoker(AddressOf m.PerformClick))
               End Sub)
        Dim d As T = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                   Return d IsNot Nothing
                               End Function), GetType(T).Name & " did not open: " & String.Join(" | ", Ui.Messages))
        Ui.Pump(300)
        Try
            Ui.Run(Sub() 步驟(d))
        Finally
            Ui.Run(Sub() d.Close())
            ' ShowDialog returns only once its loop sees the close; the menu can show the form again only after that
            ' (else Mono throws "already displayed as a modal dialog" inside the posted click, and nothing opens).
            Ui.WaitFor(Function() Not d.Modal, 5000)
        End Try
    End Sub

    Private Shared Function 類別(code As String) As String()
        Return Db.Query("SELECT 語言, 類別 FROM 供應商類別 WHERE 編碼 = @p0 ORDER BY 語言", code).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & "|" & r(1))).ToArray()
    End Function

    ''' <summary>The number of the last category code (N0001, N0002, ... as 新增 gives them), 0 for none.</summary>
    Private Shared Function 最後類別號() As Integer
        Dim v = Db.Scalar("SELECT MAX(編碼) FROM 供應商類別 WHERE 編碼 LIKE 'N%'")
        Return If(IsDBNull(v) OrElse v Is Nothing, 0, CInt(Mid(CStr(v), 2)))
    End Function

    ''' <summary>Adds a category named 名 through 供應商類別管理 and returns its code.</summary>
    Private Shared Function 新類別(名 As String) As String
        Dim code As String = Nothing
        準備()
        對話(Of 供應商類別管理)(Sub(d)
                              d.類別1_tb.Text = 名
                              d.新增_bt.PerformClick()
                              code = d.類別編號_tb.Text
                          End Sub)
        Assert.Equal("新增完成!!", Ui.LastMessage())
        Return code
    End Function

    <Fact>
    Public Sub Lists_each_category_once_and_a_click_loads_it()
        Session.LoginAsAdmin()
        Dim 名 = 標記()
        Dim code = 新類別(名)
        對話(Of 供應商類別管理)(Sub(d)
                              Dim 行 = d.類別清單_dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) = code).ToList()
                              Assert.Single(行)
                              Assert.Equal("繁體中文|" & 名, 行(0).Cells(1).Value & "|" & 行(0).Cells(2).Value)
                              Ui.ClickCell(d.類別清單_dgv, 行(0).Index)
                              Assert.Equal(code, d.類別編號_tb.Text)
                              Assert.Equal(名, d.類別1_tb.Text)
                          End Sub)
    End Sub

    ''' <summary>The next code is the last one's number plus one in four digits; adding until the number ends in 0
    ''' carries the padding over (N0009 -> N0010). Each add writes the name in all three languages.</summary>
    <Fact>
    Public Sub Add_gives_the_next_code_in_three_languages()
        Session.LoginAsAdmin()
        Dim code As String, 名 As String
        Do
            Dim n = 最後類別號() + 1
            名 = 標記()
            code = 新類別(名)
            Assert.Equal("N" & Format(n, "0000"), code)
        Loop Until code.EndsWith("0")
        Assert.Equal({"English|" & 名, "Indonesian|" & 名, "繁體中文|" & 名}, 類別(code))
    End Sub

    <Fact>
    Public Sub Modify_renames_every_language_and_delete_removes_them()
        Session.LoginAsAdmin()
        Dim code = 新類別(標記())
        Dim 新名 = 標記()
        對話(Of 供應商類別管理)(Sub(d)
                              點(d.類別清單_dgv, 0, code)
                              d.類別1_tb.Text = 新名
                              d.修改_bt.PerformClick()
                              Assert.Equal("存檔完成!!", Ui.LastMessage())
                              Assert.Equal(新名, 列(d.類別清單_dgv, 2)(Array.IndexOf(列(d.類別清單_dgv, 0), code)))
                          End Sub)
        Assert.Equal({"English|" & 新名, "Indonesian|" & 新名, "繁體中文|" & 新名}, 類別(code))
        對話(Of 供應商類別管理)(Sub(d)
                              點(d.類別清單_dgv, 0, code)
                              d.刪除_bt.PerformClick()
                              Assert.Equal("刪除完成!!", Ui.LastMessage())
                              Assert.DoesNotContain(code, 列(d.類別清單_dgv, 0))
                          End Sub)
        Assert.Empty(類別(code))
    End Sub

    ''' <summary>Modify and delete with no category or supplier chosen: the code's message, nothing written.</summary>
    <Fact>
    Public Sub Modify_or_delete_without_a_chosen_one_says_so_and_changes_nothing()
        Dim f = 開啟()
        Dim code = 新類別(標記())
        Dim 之前 = {Db.Scalar("SELECT COUNT(*) FROM 供應商類別"), Db.Scalar("SELECT COUNT(*) FROM 供應商資料表")}
        對話(Of 供應商類別管理)(Sub(d)
                              d.類別編號_tb.Text = ""
                              d.類別1_tb.Text = "T9不該寫入"
                              d.修改_bt.PerformClick()
                              d.刪除_bt.PerformClick()
                          End Sub)
        Ui.Run(Sub()
                   f.公司名_tb.Text = "T9不該寫入"
                   f.修改_bt.PerformClick()
                   f.刪除_bt.PerformClick()
               End Sub)
        Assert.Equal(Enumerable.Repeat("沒有選擇資料!!", 4), Ui.Messages.Skip(Ui.Messages.Count - 4))
        Assert.Equal(之前, {Db.Scalar("SELECT COUNT(*) FROM 供應商類別"), Db.Scalar("SELECT COUNT(*) FROM 供應商資料表")})
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM 供應商類別 WHERE 類別 = N'T9不該寫入'")))
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM 供應商資料表 WHERE 公司名 = N'T9不該寫入'")))
        Assert.Equal(3, 類別(code).Length)
    End Sub

    <Fact>
    Public Sub Supplier_add_in_a_category_takes_the_next_code_and_lists_it()
        Session.LoginAsAdmin()
        Dim 類名 = 標記()
        Dim 類碼 = 新類別(類名)
        Dim f = 開啟()
        Dim 前 = CStr(Db.Scalar("SELECT MAX(供應商編碼) FROM 供應商資料表"))
        Dim 名 = 標記()
        Ui.Run(Sub()
                   f.類別_cb.SelectedItem = 類名
                   Assert.Equal(類碼, f.供應商簡稱_tb.Text)
               End Sub)
        Dim code = 新供應商(f, 名, "T9-111")
        Assert.Equal("T9S" & Format(CInt(Mid(前, 4)) + 1, "0000"), code)
        Dim r = Db.Query("SELECT 供應商簡稱, 公司地址, 支付對象, 銀行名稱, 銀行帳號, 銀行支行, 銀行修改, 新銀行帳號 FROM 供應商資料表 WHERE 供應商編碼 = @p0", code).Rows(0)
        Assert.Equal({類碼, "T9路1'號", 名, "T9銀行", "T9-111", "T9分行", "False", ""}, r.ItemArray.Select(Function(x) x.ToString()).ToArray())
        Ui.Run(Sub()
                   Assert.Equal(code, f.供應商編號_tb.Text)
                   Dim 行 = f.供應商清單_dgv.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells(0).Value) = code)
                   Assert.Equal({code, 類名, 名}, {行.Cells(0).Value, 行.Cells(1).Value, 行.Cells(2).Value})
               End Sub)
    End Sub

    <Fact>
    Public Sub Supplier_search_finds_by_name_and_an_empty_keyword_lists_all()
        Dim f = 開啟()
        Dim 甲 = 標記(), 乙 = 標記()
        Dim 甲碼 = 新供應商(f, 甲, "T9-1")
        Dim 乙碼 = 新供應商(f, 乙, "T9-2")
        Ui.Run(Sub()
                   f.關鍵字_tb.Text = 甲
                   f.查詢_bt.PerformClick()
                   Assert.Equal({甲碼}, 列(f.供應商清單_dgv, 0))
                   f.關鍵字_tb.Text = 甲 & "'"
                   f.查詢_bt.PerformClick()
                   Assert.Empty(列(f.供應商清單_dgv, 0))
                   f.關鍵字_tb.Text = ""
                   f.查詢_bt.PerformClick()
                   Assert.Contains(甲碼, 列(f.供應商清單_dgv, 0))
                   Assert.Contains(乙碼, 列(f.供應商清單_dgv, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Supplier_modify_without_bank_changes_saves_at_once()
        Dim f = 開啟()
        Dim 名 = 標記()
        Dim code = 新供應商(f, 名, "T9-111")
        Ui.Run(Sub()
                   點(f.供應商清單_dgv, 0, code)
                   f.地址_tb.Text = "T9新路2'號"
                   f.修改_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Dim r = Db.Query("SELECT 公司地址, 銀行帳號, 銀行修改, 新銀行帳號 FROM 供應商資料表 WHERE 供應商編碼 = @p0", code).Rows(0)
        Assert.Equal({"T9新路2'號", "T9-111", "False", ""}, r.ItemArray.Select(Function(x) x.ToString()).ToArray())
    End Sub

    ''' <summary>Makes a supplier through 供應商管理 and changes its account number there, which goes to review.</summary>
    Private Shared Function 待審核(名 As String) As String
        Dim f = 開啟()
        Dim code = 新供應商(f, 名, "T9-111")
        Ui.Run(Sub()
                   點(f.供應商清單_dgv, 0, code)
                   f.地址_tb.Text = "T9新路3'號"
                   f.銀行帳號_tb.Text = "T9-999"
                   f.修改_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Return code
    End Function

    <Fact>
    Public Sub Supplier_modify_of_bank_details_waits_for_review()
        Dim 名 = 標記()
        Dim code = 待審核(名)
        Dim r = Db.Query("SELECT 公司地址, 支付對象, 銀行名稱, 銀行帳號, 銀行支行, 新支付對象, 新銀行名稱, 新銀行帳號, 新銀行支行, 銀行修改 FROM 供應商資料表 WHERE 供應商編碼 = @p0", code).Rows(0)
        Assert.Equal({"T9新路3'號", 名, "T9銀行", "T9-111", "T9分行", 名, "T9銀行", "T9-999", "T9分行", "True"}, r.ItemArray.Select(Function(x) x.ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub Supplier_delete_removes_it()
        Dim f = 開啟()
        Dim code = 新供應商(f, 標記(), "T9-111")
        Ui.Run(Sub()
                   點(f.供應商清單_dgv, 0, code)
                   f.刪除_bt.PerformClick()
                   Assert.Equal("刪除完成!!", Ui.LastMessage())
                   Assert.DoesNotContain(code, 列(f.供應商清單_dgv, 0))
               End Sub)
        Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM 供應商資料表 WHERE 供應商編碼 = @p0", code)))
    End Sub

    <Fact>
    Public Sub Supplier_product_price_is_added_then_updated()
        Dim f = 開啟()
        Dim code = 新供應商(f, 標記(), "T9-111")
        Ui.Run(Sub()
                   點(f.供應商清單_dgv, 0, code)
                   f.料號_tb.Text = "T9-P1"
                   f.單價_tb.Text = "12.5"
                   f.產品備註_tb.Text = "T9備註"
                   f.產品存檔_bt.PerformClick()
                   f.單價_tb.Text = "13"
                   f.產品存檔_bt.PerformClick()
                   Assert.Equal("存檔完成!!", Ui.LastMessage())
                   Assert.Equal({"T9-P1"}, 列(f.產品清單_dgv, "料號"))
                   Assert.Equal(13D, CDec(f.產品清單_dgv.Rows(0).Cells("單價").Value))
               End Sub)
        Dim r = Db.Query("SELECT 料號, 單價, 備註, 日期 FROM 供應商產品清單 WHERE 供應商編碼 = @p0", code)
        Assert.Equal(1, r.Rows.Count)
        Assert.Equal({"T9-P1", "13", "T9備註", Format(Today, "yyyy/MM/dd")}, {r.Rows(0)(0), CDec(r.Rows(0)(1)).ToString("0.##"), r.Rows(0)(2), r.Rows(0)(3)})
    End Sub

    Private Shared LINE已加 As Boolean

    ''' <summary>A LINE receiver of CC212 (the name 供應商管理銀行修改審核 sends to) added through LINE_使用者管理表.</summary>
    Private Shared Sub 加LINE使用者()
        If LINE已加 Then Return
        Db.QueryIn("TORRIDOR-SCADA", "INSERT INTO LINE_權限一覽表 (權限代號, 權限名稱) VALUES ('CC212', N'WS-供應商銀行修改審核')")
        Db.QueryIn("TORRIDOR-SCADA", "INSERT INTO LINE_通知內容設定表 (權限代號, 通知格式, 變數位置, 通知內容1, 通知內容2, 通知內容3) VALUES ('CC212', 'T', 'A+X', N'供應商銀行資料：', '', '')")
        Session.OpenMenu("LINE_使用者管理表")
        Ui.Run(Sub()
                   Dim l = Ui.Forms.LINE_使用者管理表
                   l.姓名_tb.Text = "FENRADEX-系統通知(通用)"
                   l.token_tb.Text = "T9TOKEN"
                   l.Line_cb.Checked = True
                   l.LINE權限一覽_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells("權限代號").Value) = "CC212").Cells("選擇").Value = True
                   l.新增_bt.PerformClick()
                   l.Close()
               End Sub)
        LINE已加 = True
    End Sub

    Private Shared Function 通知(名 As String) As String()
        Return Db.QueryIn("TORRIDOR-SCADA", "SELECT 發送APP, token, 發送內容 FROM LINE_通知設定表 WHERE 發送內容 LIKE @p0", "%" & 名 & "%").
            Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & "|" & r(1) & "|" & r(2))).ToArray()
    End Function

    Private Shared Function 銀行(code As String) As String()
        Return Db.Query("SELECT 支付對象, 銀行名稱, 銀行帳號, 銀行支行, 新支付對象, 新銀行名稱, 新銀行帳號, 新銀行支行, 銀行修改 FROM 供應商資料表 WHERE 供應商編碼 = @p0", code).
            Rows(0).ItemArray.Select(Function(x) x.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub Lists_pending_bank_changes_and_marks_the_changed_fields()
        Dim 名 = 標記()
        Dim code = 待審核(名)
        Dim 未改 = 新供應商(Ui.Run(Function() Ui.Forms.供應商管理), 標記(), "T9-111")
        對話(Of 供應商管理銀行修改審核)(Sub(d)
                                   Assert.Contains(code, 列(d.廠商清單_dgv, 0))
                                   Assert.DoesNotContain(未改, 列(d.廠商清單_dgv, 0))
                                   點(d.廠商清單_dgv, 1, 名)
                                   Assert.Equal({"T9-111", "T9-999"}, {d.銀行帳號_tb.Text, d.新銀行帳號_tb.Text})
                                   Assert.Equal(Color.Red, d.新銀行帳號_tb.ForeColor)
                                   Assert.Equal(Color.Black, d.新銀行名稱_tb.ForeColor)
                                   Assert.Equal(Color.Black, d.新支付對象_tb.ForeColor)
                               End Sub)
    End Sub

    <Fact>
    Public Sub Approve_takes_the_new_bank_details_and_queues_CC212()
        Session.LoginAsAdmin()
        加LINE使用者()
        Dim 名 = 標記()
        Dim code = 待審核(名)
        對話(Of 供應商管理銀行修改審核)(Sub(d)
                                   點(d.廠商清單_dgv, 1, 名)
                                   d.確認_bt.PerformClick()
                                   Assert.Equal("審核完成!", Ui.LastMessage())
                                   Assert.DoesNotContain(code, 列(d.廠商清單_dgv, 0))
                               End Sub)
        Assert.Equal({名, "T9銀行", "T9-999", "T9分行", "", "", "", "", "False"}, 銀行(code))
        Assert.Equal({"Line|T9TOKEN|供應商銀行資料：已通過 " & 名}, 通知(名))
    End Sub

    <Fact>
    Public Sub Reject_keeps_the_old_bank_details_and_queues_CC212()
        Session.LoginAsAdmin()
        加LINE使用者()
        Dim 名 = 標記()
        Dim code = 待審核(名)
        對話(Of 供應商管理銀行修改審核)(Sub(d)
                                   點(d.廠商清單_dgv, 1, 名)
                                   d.取消_bt.PerformClick()
                                   Assert.Equal("審核完成!", Ui.LastMessage())
                                   Assert.DoesNotContain(code, 列(d.廠商清單_dgv, 0))
                               End Sub)
        Assert.Equal({名, "T9銀行", "T9-111", "T9分行", "", "", "", "", "False"}, 銀行(code))
        Assert.Equal({"Line|T9TOKEN|供應商銀行資料：已取消 " & 名}, 通知(名))
    End Sub
End Class

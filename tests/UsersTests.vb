Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' 系統使用者管理, 系統執行檔版本管理, 公司組織結構 and 物料採購統計表 from the
''' main menu against the stand-in; users are added through 系統使用者管理. HX部門清單/HX職稱清單, 系統權限預設表 and
''' 系統跨部門權限表 have no editor in the program and are set up with SQL, as are other forms' classes, materials
''' and POs (numbered as 採購單編輯 numbers them: prefix-C-yyyyMMdd-NNN).
''' </summary>
Public Class UsersTests
    Private Const 部 = "7.品保部", 處 = "71.檢驗處", 課 = "711.材料課", 組 = "7111.抽樣組"
    Private Const 經理 = "品保經理/QA Manager", 處長 = "檢驗處長/QC Head", 課長 = "材料課長/QC Chief", 組長 = "抽樣組長/Sampling Lead", 工人 = "抽樣工人/Sampling Worker"
    Private Shared ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 4).ToUpper()
    Private Shared 員工 As Dictionary(Of String, String)

#Region "users"
    ''' <summary>One department 部 with a division, section and group, a title at each level (levels 02-06),
    ''' default permissions for every title (the sampling lead's: CC01, CC02 and CC63).</summary>
    Private Shared Sub Org()
        If Db.Query("SELECT 部門 FROM HX部門清單 WHERE 部門 = @p0", 部).Rows.Count > 0 Then Return
        Db.Query("INSERT INTO HX部門清單 (部門) VALUES (@p0)", 部)
        For Each t In {({經理, "02", 部, "00.NA", "000.NA", "0000.NA"}), ({處長, "03", 部, 處, "000.NA", "0000.NA"}),
                       ({課長, "04", 部, 處, 課, "0000.NA"}), ({組長, "05", 部, 處, 課, 組}), ({工人, "06", 部, 處, 課, 組})}
            Db.Query("INSERT INTO HX職稱清單 (職稱, 級別, 部, 處, 課, 組) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", t)
            Db.Query("INSERT INTO 系統權限預設表 (職稱, CC01, CC02, CC63) VALUES (@p0, @p1, @p1, @p1)", t(0), t(0) = 組長)
        Next
    End Sub

    Private Shared Function F() As 系統使用者管理
        Return Ui.Forms.系統使用者管理
    End Function

    Private Shared Sub Open(Optional admin As Boolean = True)
        If admin Then Session.LoginAsAdmin()
        Org()
        Session.OpenMenu("系統使用者管理")
        Assert.True(Ui.WaitFor(Function() F().清單1_dgv.Rows.Count > 0), String.Join(" | ", Ui.Messages))
    End Sub

    ''' <summary>Picks department, division and title as a user does; the title brings its section, group and level.</summary>
    Private Shared Sub Pick(title As String, Optional division As String = 處)
        Ui.Run(Sub()
                   F().部門_cb.SelectedItem = 部
                   F().處別_cb.SelectedItem = division
                   F().職稱_cb.SelectedItem = title
               End Sub)
    End Sub

    ''' <summary>新增, name, account and password, 自動生成 (card number), 確認新增 answering the default-permissions
    ''' question. Returns the account (name in lower case).</summary>
    Private Shared Function Add(name As String, title As String, Optional password As String = "pw", Optional division As String = 處, Optional defaults As String = "No") As String
        Pick(title, division)
        Ui.Answers.Enqueue(defaults)
        Ui.Run(Sub()
                   F().新增_bt.PerformClick()
                   F().姓名_tb.Text = name & Tag
                   F().帳號_tb.Text = (name & Tag).ToLower()
                   F().密碼_tb.Text = password
                   F().自動生成_bt.PerformClick()
                   F().確認新增_bt.PerformClick()
               End Sub)
        Return (name & Tag).ToLower()
    End Function

    Private Shared Function RowOf(account As String) As Integer
        Return Ui.Run(Function() F().清單_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("帳號").Value) = account).Index)
    End Function

    Private Shared Sub Show(account As String)
        Dim i = RowOf(account)
        Ui.Run(Sub() Ui.ClickCell(F().清單1_dgv, i, 0))
    End Sub

    Private Shared Function User(account As String) As DataRow
        Return Db.Query("SELECT * FROM 使用者權限管理表 WHERE 帳號 = @p0", account).Rows.Cast(Of DataRow)().SingleOrDefault()
    End Function

    Private Shared Function Box(n As Integer) As Boolean
        Return Ui.Run(Function() CType(F().Controls.Find("CheckBox" & n, True)(0), CheckBox).Checked)
    End Function

    ''' <summary>A new user gets the title's org and level, the password, the generated card and a
    ''' password date two months ahead.</summary>
    <Fact>
    Public Sub Adding_a_user_saves_the_titles_org_level_and_card()
        Open()
        Dim a = Add("Sam", 組長)
        Assert.Contains("新增完成!!", Ui.Messages)
        Dim u = User(a)
        Assert.Equal({"Sam" & Tag, 部, 處, 課, 組, 組長, "05", "pw", Ui.Run(Function() 全域變數.PA41)},
                     {"姓名", "部門", "處別", "課別", "組別", "職稱", "級別", "密碼", "ID卡號"}.Select(Function(c) CStr(u(c))))
        Assert.Equal(Format(DateAdd(DateInterval.Month, 2, Today), "yyyy/MM/dd"), u("密碼日期"))
        Assert.True(RowOf(a) >= 0)
    End Sub

    ''' <summary>The search and the list switches: 查詢 lists the users matching the typed text with their
    ''' passwords masked; 工人 keeps only workers; 中間距 widens the rows.</summary>
    <Fact>
    Public Sub Search_lists_matching_users_and_the_worker_filter_keeps_workers()
        Open()
        Dim a = Add("Lin", 工人)
        Ui.Inputs.Enqueue(a)
        Ui.Run(Sub() F().查詢_bt.PerformClick())
        Assert.Equal({a}, Ui.Run(Function() F().清單_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("帳號").Value)).ToArray()))
        Assert.Equal({"**********", "抽樣工人"}, Ui.Run(Function() {F().清單_dgv.Rows(0).Cells("密碼").Value, F().清單1_dgv.Rows(0).Cells("職稱").Value}))
        Ui.Run(Sub() Ui.Raise(F().工人_ch, "OnClick", EventArgs.Empty))
        Dim titles = Ui.Run(Function() F().清單_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("職稱").Value)).ToList())
        Ui.Run(Sub() Ui.Raise(F().工人_ch, "OnClick", EventArgs.Empty))
        Assert.Contains(工人, titles)
        Assert.All(titles, Sub(t) Assert.Contains("工人", t))
        Assert.True(Ui.Run(Function() F().清單_dgv.Rows.Count) > titles.Count)
        Ui.Run(Sub() Ui.Raise(F().中間距1_ch, "OnClick", EventArgs.Empty))
        Assert.Equal(45, Ui.Run(Function() F().清單1_dgv.Rows(0).Height))
    End Sub

    ''' <summary>A click on a user shows their data, org, level and permission boxes.</summary>
    <Fact>
    Public Sub Clicking_a_user_shows_their_data_and_permissions()
        Open()
        Dim a = Add("Kim", 組長, defaults:="Yes")
        Show("admin")
        Show(a)
        Assert.Equal({"Kim" & Tag, a, "**********", 組長, "05", 部, 處, 課, 組},
                     Ui.Run(Function() {F().姓名_tb.Text, F().帳號_tb.Text, F().密碼_tb.Text, F().職稱_cb.Text, F().級別_cb.Text,
                                        F().部門_cb.Text, F().處別_cb.Text, F().課別_cb.Text, F().組別_cb.Text}))
        Assert.Equal({True, True, False, False}, {Box(1), Box(2), Box(3), Box(63)})
    End Sub

    ''' <summary>指定預設權限 sets the boxes to the title's defaults, except CC63 (resigned); without
    ''' name, account and password it refuses and changes nothing.</summary>
    <Fact>
    Public Sub Default_permissions_follow_the_title_but_never_resign()
        Open()
        Pick(組長)
        Ui.Run(Sub()
                   CType(F().Controls.Find("CheckBox5", True)(0), CheckBox).Checked = True
                   F().指定預設權限_bt.PerformClick()
               End Sub)
        Assert.Equal("基本資料有誤，請重新確認!!", Ui.LastMessage())
        Assert.True(Box(5))
        Ui.Run(Sub()
                   F().姓名_tb.Text = "x" : F().帳號_tb.Text = "x" : F().密碼_tb.Text = "x"
                   F().指定預設權限_bt.PerformClick()
               End Sub)
        Assert.Equal({True, True, False, False}, {Box(1), Box(2), Box(5), Box(63)})
    End Sub

    ''' <summary>修改 then 修改存檔 saves the NAS account and the ticked boxes; a masked password stays.</summary>
    <Fact>
    Public Sub Modify_saves_NAS_account_and_permissions_but_keeps_a_masked_password()
        Open()
        Dim a = Add("Mo", 工人, "pwM")
        Show(a)
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub()
                   F().修改1_bt.PerformClick()
                   F().NAS帳號_tb.Text = "nas" & Tag
                   F().NAS密碼_tb.Text = "naspw"
                   CType(F().Controls.Find("CheckBox5", True)(0), CheckBox).Checked = True
                   F().修改_bt.PerformClick()
               End Sub)
        Assert.Contains("修改完成!!", Ui.Messages)
        Dim u = User(a)
        Assert.Equal({"nas" & Tag, "naspw", "pwM", "True"}, {CStr(u("NAS帳號")), CStr(u("NAS密碼")), CStr(u("密碼")), CStr(u("CC05"))})
        Assert.False(Ui.Run(Function() F().修改_bt.Enabled))
    End Sub

    ''' <summary>Deleting as level 00: Yes marks the user resigned (CC63), No deletes the row.</summary>
    <Fact>
    Public Sub Delete_marks_a_user_resigned_or_deletes_them()
        Open()
        Dim a = Add("Rex", 工人)
        Show(a)
        Ui.Answers.Enqueue("Yes")
        Ui.Run(Sub() F().刪除_bt.PerformClick())
        Assert.Equal("人員狀態已經改成離職!!", Ui.LastMessage())
        Assert.True(CBool(User(a)("CC63")))
        Show(a)
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() F().刪除_bt.PerformClick())
        Assert.Equal("該使用者資料已經刪除!!", Ui.LastMessage())
        Assert.Null(User(a))
    End Sub

    ''' <summary>The list masks passwords; 顯示密碼 reads the real one, also for users clicked while
    ''' shown; 隱藏密碼 masks it again.</summary>
    <Fact>
    Public Sub Show_and_hide_password()
        Open()
        Dim a = Add("Pat", 工人, "pwP1")
        Dim b = Add("Quin", 工人, "pwQ2")
        Dim pw = Function() Ui.Run(Function() F().密碼_tb.Text)
        Show(a)
        Assert.Equal("**********", pw())
        Ui.Run(Sub() F().顯示密碼_bt.PerformClick())
        Assert.Equal("pwP1", pw())
        Show(b)
        Assert.Equal("pwQ2", pw())
        Ui.Run(Sub() F().隱藏密碼_bt.PerformClick())
        Assert.Equal("**********", pw())
    End Sub

    Private Shared Function 卡號開頭(bb As Integer) As String
        Dim yy = Format(Today, "yy"), m = (Month(Today) + 9).ToString(), L = "JABCDEFGHI"
        Return "B" & yy(0) & L(bb \ 10) & m(0) & L(bb Mod 10) & yy(1) & "J" & m(1)
    End Function

    ''' <summary>自動生成 makes a card number of the scheme (century, year, month, a random number 10-98, some
    ''' digits as letters 1→A .. 0→J, then 1-99) and a 10-digit password, keeping a typed one.</summary>
    <Fact>
    Public Sub Generate_makes_a_card_number_and_a_ten_digit_password()
        Open()
        Ui.Run(Sub() F().自動生成_bt.PerformClick())
        Dim card = Ui.Run(Function() 全域變數.PA41)
        Assert.Contains(card.Substring(0, 8), Enumerable.Range(10, 89).Select(AddressOf 卡號開頭))
        Assert.InRange(CInt(card.Substring(8)), 1, 99)
        Assert.Matches("^\d{10}$", Ui.Run(Function() F().密碼_tb.Text))
        Ui.Run(Sub()
                   F().密碼_tb.Text = "mine"
                   F().自動生成_bt.PerformClick()
               End Sub)
        Assert.Equal("mine", Ui.Run(Function() F().密碼_tb.Text))
    End Sub

    ''' <summary>Department → its divisions and titles, division → its sections and titles, section → its
    ''' groups; a title brings its section, group and level; the short lists follow.</summary>
    <Fact>
    Public Sub Org_pickers_cascade()
        Open()
        Dim items = Function(cb As ComboBox) cb.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToList()
        Ui.Run(Sub() F().部門_cb.SelectedItem = 部)
        Assert.Contains(處, Ui.Run(Function() items(F().處別_cb)))
        Assert.Equal({經理, 處長, 課長, 組長, 工人}, Ui.Run(Function() items(F().職稱_cb)))
        Ui.Run(Sub() F().處別_cb.SelectedItem = 處)
        Assert.Contains(課, Ui.Run(Function() items(F().課別_cb)))
        Assert.Equal({處長, 課長, 組長, 工人}, Ui.Run(Function() items(F().職稱_cb)))
        Ui.Run(Sub() F().課別_cb.SelectedItem = 課)
        Assert.Contains(組, Ui.Run(Function() items(F().組別_cb)))
        Ui.Run(Sub() F().職稱_cb.SelectedItem = 組長)
        Assert.Equal({"05", "抽樣組長", 課, 組, "7111.抽樣組", "7.品保部"},
                     Ui.Run(Function() {F().級別_cb.Text, F().職稱1_cb.Text, F().課別_cb.Text, F().組別_cb.Text, F().組別1_cb.Text, F().部門1_cb.Text}))
    End Sub

    ''' <summary>The level rule: only a level-00 user creates levels 00-04, checked at 新增 and again at 確認新增 (a title
    ''' changed in between); others get the code's message and nothing is saved, and their 刪除 only offers resigning.</summary>
    <Fact>
    Public Sub Only_level_00_creates_levels_00_to_04()
        Open()
        Dim boss = Add("Boss", 經理, "pwB", "00.NA")
        Dim chief = Add("Sect", 課長)
        Assert.Equal("04", User(chief)("級別"))
        Session.OpenLogin()
        Session.Login(boss, "pwB")
        Assert.True(Ui.Run(Function() Ui.Forms.FH_ERP_SYS.Visible), String.Join(" | ", Ui.Messages))
        Open(admin:=False)
        Pick(課長)
        Ui.Run(Sub()
                   F().姓名_tb.Text = "keep"
                   F().新增_bt.PerformClick()
               End Sub)
        Assert.Equal("00~04級人員的帳號新增請找系統管理員!!", Ui.LastMessage())
        Assert.Equal({"keep", "False"}, Ui.Run(Function() {F().姓名_tb.Text, F().確認新增_bt.Enabled.ToString()}))
        Pick(組長)
        Ui.Run(Sub()
                   F().新增_bt.PerformClick()
                   F().姓名_tb.Text = "Late" & Tag : F().帳號_tb.Text = "late" & Tag : F().密碼_tb.Text = "pw"
               End Sub)
        Pick(課長)
        Ui.Run(Sub() F().確認新增_bt.PerformClick())
        Assert.Equal("00~04級人員的帳號新增請找系統管理員!!", Ui.LastMessage())
        Assert.Null(User("late" & Tag))
        Show(chief)
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() F().刪除_bt.PerformClick())
        Assert.NotNull(User(chief))
    End Sub

    ''' <summary>The card-number scheme's uniqueness: with every card of this month taken but those ending in 77,
    ''' 自動生成 keeps drawing until it finds a free one.</summary>
    <Fact>
    Public Sub Generated_card_numbers_are_not_taken_yet()
        Dim taken = Enumerable.Range(10, 89).SelectMany(Function(bb) Enumerable.Range(1, 99).Where(Function(q) q <> 77).Select(Function(q) 卡號開頭(bb) & q)).ToList()
        Open()
        Try
            For i = 0 To taken.Count - 1 Step 500
                Db.Query("INSERT INTO 使用者權限管理表 (姓名, 帳號, ID卡號) VALUES " &
                         String.Join(", ", taken.Skip(i).Take(500).Select(Function(c) "(N'卡號佔用', N'card" & Tag & "', N'" & c & "')")))
            Next
            Ui.Run(Sub() F().自動生成_bt.PerformClick())
            Dim card = Ui.Run(Function() 全域變數.PA41)
            Assert.EndsWith("77", card)
            Assert.Equal(0, CInt(Db.Scalar("SELECT COUNT(*) FROM 使用者權限管理表 WHERE ID卡號 = @p0", card)))
        Finally
            Db.Query("DELETE FROM 使用者權限管理表 WHERE 帳號 = @p0", "card" & Tag)
        End Try
    End Sub
#End Region

#Region "version"
    ''' <summary>The form shows the version and notes of 版本號管理 and saves what is typed.</summary>
    <Fact>
    Public Sub Version_form_reads_and_saves_the_notes()
        Session.LoginAsAdmin()
        Db.Query("UPDATE 版本號管理 SET 中更新2 = @p0", "讀" & Tag)
        Dim shown As String() = Nothing
        Ui.WhenShown(Of 系統執行檔版本管理)(Sub(f)
                                          shown = {f.資料庫版本號_lb.Text, f.版本號_tb.Text, f.中更2.Text}
                                          f.小更1.Text = "小" & Tag : f.中更5.Text = "中" & Tag
                                          f.Button1.PerformClick()
                                          f.Close()
                                      End Sub)
        Session.OpenMenu("系統執行檔版本管理")
        Assert.Equal({"資料庫版本號 : " & 全域變數.版本, 全域變數.版本, "讀" & Tag}, shown)
        Assert.Equal("修改完成!!", Ui.LastMessage())
        Dim r = Db.Query("SELECT 系統認證版本號, 小更新1, 中更新5 FROM 版本號管理").Rows(0)
        Assert.Equal({全域變數.版本, "小" & Tag, "中" & Tag}, r.ItemArray.Select(Function(x) CStr(x)))
    End Sub

    ''' <summary>A version saved that differs from the exe's is what the next start of the login compares
    ''' against (the update itself is stopped by the program's own NOTAUTO.txt switch).</summary>
    <Fact>
    Public Sub A_changed_version_makes_the_login_see_a_mismatch()
        Session.LoginAsAdmin()
        Dim notauto = Application.StartupPath & "\NOTAUTO.txt"
        Try
            Ui.WhenShown(Of 系統執行檔版本管理)(Sub(f)
                                              f.版本號_tb.Text = "2099010101"
                                              f.Button1.PerformClick()
                                              f.Close()
                                          End Sub)
            Session.OpenMenu("系統執行檔版本管理")
            Assert.Equal("2099010101", Db.Scalar("SELECT 系統認證版本號 FROM 版本號管理"))
            File.WriteAllText(notauto, "")
            Ui.Run(Sub()
                       Ui.Forms.FH_ERP_SYS.登出()
                       Ui.Forms.LoginForm1.Close()
                       Ui.Forms.LoginForm1.Show()
                   End Sub)
            Assert.True(Ui.WaitFor(Function() Ui.Forms.LoginForm1.資料庫版本號_lb.Text.EndsWith("2099010101") AndAlso Not Ui.Forms.LoginForm1.Timer1.Enabled, 20000))
            Assert.Equal({"執行檔版本號 : " & 全域變數.版本, "2099010101"}, Ui.Run(Function() {Ui.Forms.LoginForm1.執行檔版本號_lb.Text, 全域變數.資料庫版本}))
        Finally
            Db.Query("UPDATE 版本號管理 SET 系統認證版本號 = @p0", 全域變數.版本)
            File.Delete(notauto)
            Ui.Run(Sub() Ui.Forms.LoginForm1.Close())
        End Try
    End Sub
#End Region

#Region "org chart"
    ''' <summary>Staff at every level of 部 (added through 系統使用者管理 once), and the grants of the sampling lead's
    ''' title to the manager and the division head (not to the section chief).</summary>
    Private Shared Sub Staff()
        If 員工 IsNot Nothing Then Return
        Open()
        員工 = New Dictionary(Of String, String)
        For Each x In {({"mgr", 經理, "00.NA"}), ({"head", 處長, 處}), ({"chief", 課長, 處}), ({"lead", 組長, 處}), ({"hand", 工人, 處})}
            Add(x(0), x(1), "pw", x(2))
            員工(x(0)) = x(0) & Tag
        Next
        For Each g In {({"mgr", "1"}), ({"head", "1"}), ({"chief", "0"})}
            Db.Query("INSERT INTO 系統跨部門權限表 (姓名, 帳號, 職稱, 授權) VALUES (@p0, @p1, @p2, @p3)", 員工(g(0)), 員工(g(0)).ToLower(), 組長, g(1))
        Next
    End Sub

    Private Shared Function Org圖() As 公司組織結構
        Session.LoginAsAdmin()
        Session.OpenMenu("公司組織結構")
        Dim o = Ui.Run(Function() Ui.Forms.公司組織結構)
        Assert.True(Ui.WaitFor(Function() o.組織圖3_tv.Nodes.Count > 0), String.Join(" | ", Ui.Messages))
        Return o
    End Function

    Private Shared Function Node(tv As TreeView, text As String) As TreeNode
        Return tv.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = text)
    End Function

    ''' <summary>Each tree lists its units under the company, and under each unit the staff whose lower
    ''' levels are NA (department heads under 部門, division heads under 處 ..), in red.</summary>
    <Fact>
    Public Sub Org_chart_puts_staff_under_their_units()
        Staff()
        Dim o = Org圖()
        Dim under = Function(tv As TreeView, unit As String) Ui.Run(Function() Node(tv, unit).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList())
        Assert.Contains(員工("mgr"), under(o.組織圖_tv, 部))
        Assert.Contains(員工("head"), under(o.組織圖1_tv, 處))
        Assert.Contains(員工("chief"), under(o.組織圖2_1_tv, 課))
        Assert.DoesNotContain(員工("mgr"), under(o.組織圖3_tv, 組))
        Assert.Contains(員工("lead"), under(o.組織圖3_tv, 組))
        Assert.Contains(員工("hand"), under(o.組織圖3_1_tv, 組))
        Assert.Equal(Color.Red, Ui.Run(Function() Node(o.組織圖3_tv, 組).Nodes(0).ForeColor))
    End Sub

    ''' <summary>Selecting a person shows their level and the supervisors granted their title (higher level,
    ''' not 00), names and titles shortened and upper-cased; selecting a unit clears the list.</summary>
    <Fact>
    Public Sub Selecting_a_person_shows_level_and_supervisors()
        Staff()
        Dim o = Org圖()
        Ui.Run(Sub() o.組織圖3_1_tv.SelectedNode = Node(o.組織圖3_1_tv, 組).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = 員工("lead")))
        Assert.Equal({員工("lead"), "05"}, Ui.Run(Function() {o.人員_tb.Text, o.級別_tb.Text}))
        Assert.Equal({員工("mgr").ToUpper() & "/02/品保經理", 員工("head").ToUpper() & "/03/檢驗處長"},
                     Ui.Run(Function() o.主管_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("/", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToArray()))
        Ui.Run(Sub() o.組織圖3_1_tv.SelectedNode = Node(o.組織圖3_1_tv, 組))
        Assert.Null(Ui.Run(Function() o.主管_dgv.DataSource))
    End Sub
#End Region

#Region "purchase statistics"
    Private Shared 類 As String, 群組 As String
    Private Shared ReadOnly 月 As String() = {0, 1, 2}.Select(Function(k) Format(DateAdd(DateInterval.Month, -k, Today), "yyyyMM")).ToArray()

    ''' <summary>Classes of levels 1-2 (numbered as 市構件分類 numbers them) whose group holds 鍍鋅管 (-0001, -0002)
    ''' and 黑鐵管 (-0001); POs of both companies this month and the two before: 鍍鋅管-0001 buys 10 @100 (month 2),
    ''' 4 @50 + 6 @100 (month 1, two POs), 5 @120 (month 0).</summary>
    Private Shared Sub Purchases()
        If 群組 IsNot Nothing Then Return
        Dim last = Db.Scalar("SELECT MAX(編碼) FROM 物料舊分類 WHERE 層級 = '1'")
        Const codes = "123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        類 = If(IsDBNull(last), "1", codes(codes.IndexOf(CStr(last)) + 1).ToString())
        Db.Query("INSERT INTO 物料舊分類 (編碼, 層級, 項目) VALUES (@p0, '1', N'U9類'), (@p1, '2', N'U9管材')", 類, 類 & "1")
        群組 = 類 & "1-U9管材"
        Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES (N'U9H', N'繁體中文', N'管徑', N'', N'', N'', N'', N'', N'', N'')")
        For Each m In {({"U9P-001", "U9鍍鋅管"}), ({"U9P-002", "U9黑鐵管"})}
            Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES (@p0, @p1, @p2, N'PCS')", 群組, m(0), m(1))
            Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (@p0, @p1, N'繁體中文', @p2)", 群組, m(0), m(1))
            Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES (@p0, @p1, @p2, N'SQLB03', N'U9H')", 群組, m(0), m(1))
        Next
        For Each p In {({"U9P-001-0001", "U9P-001", "1吋"}), ({"U9P-001-0002", "U9P-001", "2吋"}), ({"U9P-002-0001", "U9P-002", "3吋"})}
            Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, A1) VALUES (@p0, @p1, @p2, @p3)", p(0), 群組, p(1), p(2))
        Next
        For Each l In {({"VELVANOR", 月(2) & "01", "U9P-001-0001", "10", "100"}), ({"VELVANOR", 月(1) & "01", "U9P-001-0001", "4", "50"}),
                       ({"VELVANOR", 月(1) & "01", "U9P-001-0002", "3", "30"}), ({"VALMELOR", 月(1) & "15", "U9P-001-0001", "6", "100"}),
                       ({"VALMELOR", 月(1) & "15", "U9P-002-0001", "2", "70"}), ({"VELVANOR", 月(0) & "01", "U9P-001-0001", "5", "120"})}
            Dim po = l(0) & "-C-" & l(1) & "-901"
            If Db.Query("SELECT 採購單號 FROM 採購單控制表 WHERE 採購單號 = @p0", po).Rows.Count = 0 Then
                Db.Query("INSERT INTO 採購單控制表 (採購單號, 請購單號, 供應商編號, 核准, 核准日期, DISC, PPN) VALUES (@p0, @p1, N'U9S', N'系統管理員', @p2, 0, 0)", po, "U9Q-" & l(1), l(1))
            End If
            Db.Query("INSERT INTO 採購單明細表 (採購單號, 請購單號, 項次, 群組碼, 料號原則, 料號, 單位, 數量, 單價) VALUES (@p0, @p1, N'01', @p2, @p3, @p4, N'PCS', @p5, @p6)",
                     po, "U9Q-" & l(1), 群組, l(2).Substring(0, 7), l(2), CDec(l(3)), CDec(l(4)))
        Next
    End Sub

    Private Shared Function S() As 物料採購統計表
        Return Ui.Forms.物料採購統計表
    End Function

    Private Shared Sub OpenStats()
        Purchases()
        Session.LoginAsAdmin()
        Session.OpenMenu("物料採購統計表")
        Assert.True(Ui.Run(Function() S().Visible))
    End Sub

    Private Shared Sub Search(keyword As String)
        Ui.Run(Sub()
                   S().關鍵字查詢_tb.Text = keyword
                   S().關鍵字查詢_bt.PerformClick()
               End Sub)
    End Sub

    Private Shared Function Parts() As String()
        Return Ui.Run(Function() S().物料清單_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("料號").Value)).ToArray())
    End Function

    Private Shared Function Colours() As Color()
        Return Ui.Run(Function() S().物料清單_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.DefaultCellStyle.BackColor).ToArray())
    End Function

    ''' <summary>The list row of a part: its month columns (this month and the two before) and, in quantity mode, the total.</summary>
    Private Shared Function Months(part As String) As Decimal()
        Return Ui.Run(Function()
                          Dim r = S().物料清單_dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(x) CStr(x.Cells("料號").Value) = part)
                          Return {月(2), 月(1), 月(0), "總採購量"}.Select(Function(c) CDec(r.Cells(c).Value)).ToArray()
                      End Function)
    End Function

    Private Shared Sub Click(part As String)
        Ui.Run(Sub() Ui.ClickCell(S().物料清單_dgv, Array.IndexOf(Parts(), part), 1))
    End Sub

    Private Shared Function Points(series As Series) As Decimal()
        Return 月.Reverse().Select(Function(m) CDec(series.Points.Single(Function(p) p.AxisLabel = m).YValue)).ToArray()
    End Function

    ''' <summary>A keyword lists the parts whose name holds it, highlighted, the first one selected; an empty
    ''' keyword is refused; a level-2 class picked in 市構件分類 (回首頁) lists its group's parts and charts the first.</summary>
    <Fact>
    Public Sub Keyword_or_class_lists_the_materials_bought()
        OpenStats()
        Search("U9鍍鋅")
        Assert.Equal({"U9P-001-0002", "U9P-001-0001"}, Parts())
        Assert.Equal({Color.LightPink, Color.LightPink}, Colours())
        Assert.Equal(0, Ui.Run(Function() S().物料清單_dgv.CurrentCell.RowIndex))
        Search("")
        Assert.Equal("關鍵字不可空白!!", Ui.LastMessage())
        ' more than 1001 parts found: the last one is highlighted too
        Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES (N'U8G', N'U8P', N'繁體中文', N'U8螺帽')")
        For i = 1 To 1002
            Db.Query("INSERT INTO 採購單明細表 (採購單號, 請購單號, 項次, 群組碼, 料號原則, 料號, 單位, 數量, 單價) VALUES (@p0, N'U8Q', N'01', N'U8G', N'U8P', @p1, N'PCS', 1, 1)",
                     "VELVANOR-C-" & 月(0) & "01-801", "U8P-" & i.ToString("0000"))
        Next
        Search("U8螺帽")
        Assert.Equal({1002, 1002}, {Parts().Length, Colours().Count(Function(c) c = Color.LightPink)})
        Db.Query("DELETE FROM 採購單明細表 WHERE 料號原則 = N'U8P'")
        ' the same class twice: the second read charts the same first part again
        For Each time In {1, 2}
            Ui.WhenShown(Of 市構件分類)(Sub(d)
                                       Ui.ClickCell(d.群組1_dgv, d.群組1_dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("編碼").Value) = 類).Index, "項目")
                                       Ui.ClickCell(d.群組2_dgv, d.群組2_dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("編碼").Value) = 類 & "1").Index, "項目")
                                       d.Close()
                                   End Sub)
            Ui.Run(Sub() S().回首頁_bt.PerformClick())
            Assert.Equal({"U9P-002-0001", "U9P-001-0002", "U9P-001-0001"}, Parts())
            Assert.Equal({"True", "U9黑鐵管 3吋"}, Ui.Run(Function() {S().Chart1.Visible.ToString(), S().Chart1.Series.Single().Name}))
        Next
    End Sub

    ''' <summary>A click on a part charts it by month as bars, and as lines too when 折線圖 is ticked;
    ''' 採購數量 charts quantities, 採購平均單價 average prices; a part already charted is not added twice.</summary>
    <Fact>
    Public Sub Clicking_a_part_charts_it_by_month()
        OpenStats()
        Search("U9鍍鋅")
        Ui.Run(Sub()
                   Ui.Raise(S().採購數量_ch, "OnClick", EventArgs.Empty)
                   S().折線圖_ch.Checked = True
               End Sub)
        Click("U9P-001-0001")
        Click("U9P-001-0001")
        Dim series = Ui.Run(Function() S().Chart1.Series.ToList())
        Assert.Equal({"U9鍍鋅管 U9P-001-0001_1", "U9鍍鋅管 U9P-001-0001"}, series.Select(Function(x) x.Name))
        Assert.Equal({SeriesChartType.Line, SeriesChartType.Column}, series.Select(Function(x) x.ChartType).ToArray())
        Assert.Equal({10D, 10D, 5D}, Points(series(1)))
        Ui.Run(Sub()
                   Ui.Raise(S().採購平均單價_ch, "OnClick", EventArgs.Empty)
                   S().折線圖_ch.Checked = False
               End Sub)
        Assert.Empty(Ui.Run(Function() S().Chart1.Series.ToList()))
        Click("U9P-001-0001")
        Assert.Equal({100D, 80D, 120D}, Points(Ui.Run(Function() S().Chart1.Series.Single())))
        ' 查詢入圖 charts every highlighted part, the one charted before among them
        Ui.Run(Sub() S().查詢入圖_bt.PerformClick())
        Assert.Equal({"U9鍍鋅管 U9P-001-0001", "U9鍍鋅管 U9P-001-0002"}, Ui.Run(Function() S().Chart1.Series.Select(Function(x) x.Name).OrderBy(Function(n) n).ToArray()))
    End Sub

    ''' <summary>下一筆/上一筆 step through the highlighted parts with the code's messages at either end;
    ''' 清除圖表 empties the chart; 清除查詢 lists every part bought, unhighlighted, with an empty keyword.</summary>
    <Fact>
    Public Sub Next_previous_and_clear()
        OpenStats()
        Search("U9鍍鋅")
        Dim current = Function() Ui.Run(Function() S().物料清單_dgv.CurrentCell.RowIndex)
        Ui.Run(Sub() S().下一筆_bt.PerformClick())
        Assert.Equal(1, current())
        Ui.Run(Sub() S().下一筆_bt.PerformClick())
        Assert.Equal("已經是最後面!!", Ui.LastMessage())
        Ui.Run(Sub()
                   S().上一筆_bt.PerformClick()
                   S().上一筆_bt.PerformClick()
               End Sub)
        Assert.Equal(0, current())
        Ui.Run(Sub() S().上一筆_bt.PerformClick())
        Assert.Equal("已經是最前面!!", Ui.LastMessage())
        Click("U9P-001-0001")
        Ui.Run(Sub() S().清除圖表_bt.PerformClick())
        Assert.Empty(Ui.Run(Function() S().Chart1.Series.ToList()))
        Ui.Run(Sub() S().清除查詢_bt.PerformClick())
        Assert.Equal("", Ui.Run(Function() S().關鍵字查詢_tb.Text))
        Assert.Contains("U9P-002-0001", Parts())
        Assert.DoesNotContain(Color.LightPink, Colours())
    End Sub

    ''' <summary>The month buckets: lines are summed by the yyyyMM of their PO number across POs and companies;
    ''' the average price of a month is its amount over its quantity; the total sums the months.</summary>
    <Fact>
    Public Sub Purchases_are_bucketed_by_the_month_of_the_PO_number()
        OpenStats()
        Search("U9")
        Ui.Run(Sub() Ui.Raise(S().採購數量_ch, "OnClick", EventArgs.Empty))
        Assert.Equal({10D, 10D, 5D, 25D}, Months("U9P-001-0001"))
        Assert.Equal({0D, 3D, 0D, 3D}, Months("U9P-001-0002"))
        Ui.Run(Sub() Ui.Raise(S().採購平均單價_ch, "OnClick", EventArgs.Empty))
        Assert.Equal({100D, 80D, 120D}, Months("U9P-001-0001").Take(3))
        Assert.Equal({0D, 70D, 0D}, Months("U9P-002-0001").Take(3))
    End Sub
#End Region
End Class

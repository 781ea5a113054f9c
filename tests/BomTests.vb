Imports System.IO

''' <summary>
''' 專案項目BOM表 and its dialogs, opened from the main menu and driven through their own
''' buttons against the stand-in. The materials the BOM lines point to belong to 物料資料庫 and are
''' written straight into [ERP]; BOM groups, headers and lines are made through the forms.
''' </summary>
Public Class BomTests
    Private Const PROJ As String = "FENRADEX-PROJECT-SYS"

    Public Sub New()
        Seed()
        Session.LoginAsAdmin()
        Session.OpenMenu("專案項目BOM表")
    End Sub

    Private Shared Function B() As 專案項目BOM表
        Return Ui.Forms.專案項目BOM表
    End Function

    Private Shared Function Tag() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>Two materials of group BT01 (主項 建築) with specs 長/寬/厚; only BT01-001 has a picture and an empty unit.</summary>
    Private Shared Sub Seed()
        If CInt(Db.Scalar("SELECT COUNT(*) FROM 物料群組轉語言 WHERE 群組碼 = 'BT01'")) > 0 Then Return
        Db.Query("INSERT INTO 物料群組 (群組碼, 版本) VALUES ('BT01', '1')")
        Db.Query("INSERT INTO 物料群組轉語言 (群組碼, 語言, 主項, 群組) VALUES ('BT01', N'繁體中文', N'建築', N'BOM測試群組')")
        Db.Query("INSERT INTO 規格庫抬頭 (規格庫抬頭指定, 語言, A1, A2, A3, A4, A5, A6, A7, A8) VALUES ('BTH1', N'繁體中文', N'長', N'寬', N'厚', '', '', '', '', '')")
        For Each m In {({"BT01-001", "BOM測試鋼板", "", "1000"}), ({"BT01-002", "BOM測試角鋼", "支", "50"})}
            Db.Query("INSERT INTO 物料編碼庫 (群組碼, 料號原則, 原則說明, 單位) VALUES ('BT01', @p0, @p1, @p2)", m(0), m(1), m(2))
            Db.Query("INSERT INTO 物料資訊控制表 (群組碼, 料號原則, 品名, 規格庫編號, 規格庫抬頭指定) VALUES ('BT01', @p0, @p1, 'SQLB03', 'BTH1')", m(0), m(1))
            Db.Query("INSERT INTO 物料編碼庫轉語言 (群組碼, 料號原則, 語言, 品名) VALUES ('BT01', @p0, N'繁體中文', @p1)", m(0), m(1))
            Db.Query("INSERT INTO 物料規格表 (料號, 群組碼, 料號原則, 排序, 圖檔編號, A1, A2, A3, A4, A5, A6, A7, A8, 最低庫存量, 最高庫存量) " &
                     "VALUES (@p0, 'BT01', @p1, '1', '', @p2, '500', '3', '', '', '', '', '', 0, 0)", m(0) & "-0001", m(0), m(3))
        Next
        Using bmp As New Drawing.Bitmap(4, 4), ms As New MemoryStream
            bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
            Db.Query("INSERT INTO 物料圖庫 (圖片流水號, 群組碼, 料號原則, 版本, 圖檔) VALUES ('PG00000000', 'BT01', 'BT01-001', '1', @p0)", ms.ToArray())
        End Using
    End Sub

    ''' <summary>Presses the pick-list entry with this text once the list opens (下拉清單_1 from 23 entries on, else 下拉清單_2).</summary>
    Private Shared Sub PickNext(text As String, entries As Integer)
        If entries >= 23 Then
            Ui.WhenShown(Of 下拉清單_1)(Sub(l)
                                        l.清單_lb.SelectedItem = text
                                        l.確定_bt.PerformClick()
                                    End Sub)
        Else
            Ui.WhenShown(Of 下拉清單_2)(Sub(l) l.清單_flp.Controls.OfType(Of Button)().First(Function(x) x.Text = text).PerformClick())
        End If
    End Sub

    ''' <summary>群組設定_bt → 專案項目BOM表_群組設定: types the name, 新增_bt, closes it; returns the group's code.</summary>
    Private Shared Function NewGroup(name As String) As String
        Ui.WhenShown(Of 專案項目BOM表_群組設定)(Sub(g)
                                              g.中文名稱_tb.Text = name
                                              g.新增_bt.PerformClick()
                                              g.Close()
                                          End Sub)
        Ui.Run(Sub() B().群組設定_bt.PerformClick())
        Return CStr(Db.QueryIn(PROJ, "SELECT 群組碼 FROM 工程項目BOM表群組碼 WHERE 中文名稱 = @p0", name).Rows(0)(0))
    End Function

    ''' <summary>Answers the next 專案項目BOM表_選擇群組: a click on its visible list, then the group in the pick list.</summary>
    Private Shared Sub PickGroupInDialog(group As String)
        Ui.WhenShown(Of 專案項目BOM表_選擇群組)(Sub(d) Ui.Raise(If(d.群組碼中_cb.Visible, d.群組碼中_cb, d.群組碼印_cb), "OnClick", EventArgs.Empty))
        PickNext(group, CInt(Db.QueryIn(PROJ, "SELECT COUNT(*) FROM 工程項目BOM表群組碼").Rows(0)(0)))
    End Sub

    ''' <summary>新建_bt (手工建立): the name into the InputBox, the group picked in 專案項目BOM表_選擇群組; returns the new 流水號.</summary>
    Private Shared Function NewBom(name As String, group As String) As String
        Ui.Inputs.Enqueue(name)
        PickGroupInDialog(group)
        Ui.Run(Sub() B().新建_bt.PerformClick())
        Dim t = Db.QueryIn(PROJ, "SELECT 流水號 FROM 工程項目BOM表控制 WHERE 項目 = @p0", name)
        Return If(t.Rows.Count = 0, "", CStr(t.Rows(0)(0)))
    End Function

    ''' <summary>A click on the BOM's row in the header list (shows its lines).</summary>
    Private Shared Sub SelectBom(serial As String, Optional grid As String = "BOM表控制_dgv")
        Ui.Run(Sub()
                   Dim g = CType(B().GetType().GetProperty(grid, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(B()), DataGridView)
                   Ui.ClickCell(g, g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("流水號").Value) = serial).Index, "項目")
               End Sub)
    End Sub

    ''' <summary>搜尋_bt with a keyword, a click on the material, then on its spec row (fills 料號1_tb).</summary>
    Private Shared Sub PickMaterial(rule As String)
        Ui.Inputs.Enqueue(rule)
        Ui.Run(Sub()
                   B().搜尋_bt.PerformClick()
                   Ui.ClickCell(B().物料清單_dgv, 0, "品名")
                   Ui.ClickCell(B().物料規格_dgv, 0, "Nomor_Bagian")
               End Sub)
    End Sub

    Private Shared Function Lines(serial As String) As DataTable
        Return Db.QueryIn(PROJ, "SELECT * FROM 工程項目BOM表明細 WHERE 流水號 = @p0 ORDER BY 排序", serial)
    End Function

    Private Shared Function Levels(r As DataRow) As String
        Return String.Join(".", Enumerable.Range(1, 6).Select(Function(i) r("項" & i).ToString()))
    End Function

    ''' <summary>A new group and a BOM in it, selected in the list.</summary>
    Private Shared Function SelectedNewBom() As String
        Dim g = "組" & Tag()
        NewGroup(g)
        Dim s = NewBom("BOM" & Tag(), g)
        SelectBom(s)
        Return s
    End Function

    ''' <summary>The BOM list, all and by group, and a BOM's lines with the ERP catalog's material specs.</summary>
    <Fact>
    Public Sub Lists_boms_and_shows_lines_with_the_material_specs_of_the_erp_catalog()
        Dim other = "組" & Tag()
        NewGroup(other)
        NewBom("BOM" & Tag(), other)
        Dim s = SelectedNewBom()
        Dim group = Ui.Run(Function() B().群組碼中_cb.Text)
        PickMaterial("BT01-001")
        Ui.Run(Sub() B().選擇材料新增到明細表_bt.PerformClick())
        Session.LoginAsAdmin()
        Session.OpenMenu("專案項目BOM表")
        SelectBom(s)
        Dim row = Function(c As String) Ui.Run(Function() CStr(B().BOM表明細_dgv.Rows(0).Cells(c).Value.ToString()))
        Assert.Equal("BT01-001-0001", row("料號"))
        Assert.Equal("BOM測試鋼板 1000、500、3", row("項目"))
        Assert.Equal("PCS", row("單位"))
        Assert.Equal("PCS", Db.Scalar("SELECT 單位 FROM 物料編碼庫 WHERE 料號原則 = 'BT01-001'"))
        Ui.Run(Sub() Ui.Raise(B().詳細資料2_ch, "OnClick", EventArgs.Empty))
        Assert.Equal("BOM測試鋼板 長=1000、寬=500、厚=3", row("項目"))

        Dim listed = Function() Ui.Run(Function() B().BOM表控制_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("流水號").Value)).ToList())
        Assert.True(listed().Count > 1)
        PickNext(group, Ui.Run(Function() B().群組碼中_cb.Items.Count))
        Ui.Run(Sub() Ui.Raise(B().群組碼中_cb, "OnClick", EventArgs.Empty))
        Assert.Equal({s}, listed())
    End Sub

    ''' <summary>新建_bt adds a header in the group picked in the dialog; a repeated name or no group is refused.</summary>
    <Fact>
    Public Sub Creates_a_header_by_hand_in_the_group_picked_in_the_group_dialog()
        Dim g = "組" & Tag(), name = "BOM" & Tag()
        Dim code = NewGroup(g)
        Dim s = NewBom(name, g)
        Assert.Matches("^BOM\d{8}$", s)
        Assert.Equal(code, Db.QueryIn(PROJ, "SELECT 群組碼 FROM 工程項目BOM表控制 WHERE 流水號 = @p0", s).Rows(0)(0))
        Assert.Equal(s, Ui.Run(Function() B().項目流水_tb.Text))
        Assert.Equal(g, Ui.Run(Function() B().群組碼中_cb.Text))
        Assert.Contains(name, Ui.Run(Function() B().BOM表控制_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("項目").Value)).ToList()))

        Ui.Inputs.Enqueue(name)
        Ui.Run(Sub() B().新建_bt.PerformClick())
        Assert.Equal("主項目名稱重複，無法存檔!!", Ui.LastMessage())
        Ui.Inputs.Enqueue("BOM" & Tag())
        Ui.WhenShown(Of 專案項目BOM表_選擇群組)(Sub(d) d.Close())
        Ui.Run(Sub() B().新建_bt.PerformClick())
        Assert.Equal("沒有選擇群組!!", Ui.LastMessage())
        Assert.Equal(1, CInt(Db.QueryIn(PROJ, "SELECT COUNT(*) FROM 工程項目BOM表控制 WHERE 群組碼 = @p0", code).Rows(0)(0)))
    End Sub

    ''' <summary>In the other language the group dialog lists the Indonesian names and still returns the code.</summary>
    <Fact>
    Public Sub The_group_dialog_picks_by_the_indonesian_name_outside_chinese()
        Dim g = "組" & Tag()
        Dim code = NewGroup(g)
        Ui.Run(Sub() 全域變數.系統語言 = "Indonesian")
        Try
            Dim s = NewBom("BOM" & Tag(), g)
            Assert.Equal(code, Db.QueryIn(PROJ, "SELECT 群組碼 FROM 工程項目BOM表控制 WHERE 流水號 = @p0", s).Rows(0)(0))
        Finally
            Ui.Run(Sub() 全域變數.系統語言 = "繁體中文")
        End Try
    End Sub

    ''' <summary>檔案導入 → 新建_bt shows the import panel; 選路徑1_bt's file makes the BOM named in 項目名稱
    ''' (its group picked as for 新建), one line per level code; with 不存入系統 the lines are only listed.</summary>
    <Fact>
    Public Sub Imports_a_bom_file_as_a_new_bom_one_line_per_level_code()
        Dim g = "組" & Tag(), name = "匯入" & Tag()
        Dim code = NewGroup(g)
        ' The file sits alone in its folder: Mono's file dialog makes thumbnails of the pictures in the folder
        ' it shows on a thread that deadlocks with the Open button.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "bom-" & Tag())).FullName
        Dim file = Path.Combine(folder, "bom.txt")
        IO.File.WriteAllLines(file, {"1", "1.2", "1.2-3", "2"})
        Dim Import = Sub(listOnly As Boolean)
                         Ui.WhenShown(Of Form)(Sub(d)
                                                  d.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) c.Top).First().Text = file
                                                  d.Controls.OfType(Of Button)().First(Function(x) x.Text = "Open").PerformClick()
                                              End Sub)
                         Ui.Run(Sub()
                                    B().開啟檔案.InitialDirectory = folder
                                    If Not B().物料群組1_P.Visible Then
                                        Ui.Raise(B().檔案導入_ch, "OnClick", EventArgs.Empty)
                                        B().新建_bt.PerformClick()
                                    End If
                                    B().主項目2_tb.Text = name
                                    B().不存入系統_ch.Checked = listOnly
                                    B().選路徑1_bt.PerformClick()
                                End Sub)
                     End Sub
        Dim count = Function() CInt(Db.QueryIn(PROJ, "SELECT COUNT(*) FROM 工程項目BOM表控制 WHERE 項目 = @p0", name).Rows(0)(0))
        Import(True)
        Assert.Contains("1.2-3", Ui.Run(Function() B().說明_tb.Text))
        Assert.Equal(0, count())
        PickGroupInDialog(g)
        Import(False)
        Assert.Equal(file, Ui.Run(Function() B().路徑1_tb.Text))
        Dim h = Db.QueryIn(PROJ, "SELECT 流水號, 群組碼 FROM 工程項目BOM表控制 WHERE 項目 = @p0", name)
        Assert.Equal(code, h.Rows(0)(1))
        Dim t = Lines(CStr(h.Rows(0)(0)))
        Assert.Equal({"1.0.0.0.0.0", "1.2.0.0.0.0", "1.2.3.0.0.0", "2.0.0.0.0.0"}, t.Rows.Cast(Of DataRow)().Select(AddressOf Levels).ToArray())
        Assert.Equal({"B00", "B01", "B02", "B03"}, t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("排序"))).ToArray())
        ' the same name again stops before anything is written
        Import(False)
        Assert.Equal(1, count())
        Assert.EndsWith("主項目名稱重複，停止建立!!", Ui.Run(Function() B().說明_tb.Text))
    End Sub

    ''' <summary>ParseDataToTextBoxes, the import's line parser: its separators, its 1-99 range and its six levels.</summary>
    <Fact>
    Public Sub The_level_parser_splits_on_dots_and_dashes_keeps_1_to_99_and_six_levels()
        Dim parse = Function(line As String) Ui.Run(Function()
                                                        B().ParseDataToTextBoxes(line)
                                                        Return String.Join(",", {B().項1_tb, B().項2_tb, B().項3_tb, B().項4_tb, B().項5_tb, B().項6_tb}.Select(Function(x) x.Text))
                                                    End Function)
        Assert.Equal("3,12,5,,,", parse("3.12-5"))
        Assert.Equal("1,2,3,,,", parse("1..2--3."))
        Assert.Equal(",7,,99,,", parse("0.7.100.99"))
        Assert.Equal(",2,,4,,", parse("A.2.x.4"))
        Assert.Equal("1,2,3,4,5,6", parse("1.2.3.4.5.6.7.8"))
        Assert.Equal(",,,,,", parse(""))
    End Sub

    ''' <summary>存檔_bt saves the header's name and group; 刪除專案_bt deletes header and lines only after Yes and a typed YES.</summary>
    <Fact>
    Public Sub Saves_the_header_and_deletes_a_bom_only_when_confirmed_with_YES()
        Dim s = SelectedNewBom()
        Ui.Inputs.Enqueue("1")
        Ui.Run(Sub() B().新增資料2_bt.PerformClick())
        Dim name = "改名" & Tag()
        Ui.Run(Sub()
                   B().主項目_tb.Text = name
                   B().存檔_bt.PerformClick()
               End Sub)
        Assert.Equal("存檔完成!!", Ui.LastMessage())
        Assert.Equal(name, Db.QueryIn(PROJ, "SELECT 項目 FROM 工程項目BOM表控制 WHERE 流水號 = @p0", s).Rows(0)(0))
        ' another group chosen in the combo is saved with the header
        Dim g2 = "組" & Tag()
        Dim code2 = NewGroup(g2)
        PickNext(g2, Ui.Run(Function() B().群組碼中_cb.Items.Count))
        Ui.Run(Sub()
                   Ui.Raise(B().群組碼中_cb, "OnClick", EventArgs.Empty)
                   B().存檔_bt.PerformClick()
               End Sub)
        Assert.Equal(code2, Db.QueryIn(PROJ, "SELECT 群組碼 FROM 工程項目BOM表控制 WHERE 流水號 = @p0", s).Rows(0)(0))

        Dim count = Function() CInt(Db.QueryIn(PROJ, "SELECT COUNT(*) FROM 工程項目BOM表控制 WHERE 流水號 = @p0", s).Rows(0)(0))
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() B().刪除專案_bt.PerformClick())
        Ui.Answers.Enqueue("Yes") : Ui.Inputs.Enqueue("yes")
        Ui.Run(Sub() B().刪除專案_bt.PerformClick())
        Assert.Equal(1, count())
        Assert.Equal(1, Lines(s).Rows.Count)
        Ui.Answers.Enqueue("Yes") : Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub() B().刪除專案_bt.PerformClick())
        Assert.Equal(0, count())
        Assert.Equal(0, Lines(s).Rows.Count)
        Assert.Equal("", Ui.Run(Function() B().項目流水_tb.Text))
        Ui.Run(Sub() B().刪除專案_bt.PerformClick())
        Assert.Equal("請先選擇要刪除的專案!!", Ui.LastMessage())
    End Sub

    ''' <summary>Keyword search (搜尋_bt, 關鍵字_bt repeats it), the group list, a material's specs and picking a spec row.</summary>
    <Fact>
    Public Sub Searches_materials_by_keyword_and_by_group_and_picks_a_spec_row()
        Dim rules = Function() Ui.Run(Function() String.Join(",", B().物料清單_dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("料號原則").Value)).OrderBy(Function(x) x)))
        ' opened on the first 建築 group, BT01 named BOM測試群組, its materials listed at once
        Assert.Equal("BT01", Ui.Run(Function() B().群組碼_tb.Text))
        Assert.Equal("BT01-001", rules())
        Ui.Inputs.Enqueue("BOM測試")
        Ui.Run(Sub() B().搜尋_bt.PerformClick())
        Assert.Equal("BT01-001,BT01-002", rules())
        Ui.Run(Sub() B().搜尋_bt.PerformClick())
        Assert.Equal("BOM測試", Ui.Run(Function() B().查詢_tb.Text))
        Assert.Equal("BT01-001,BT01-002", rules())
        Ui.Inputs.Enqueue("角鋼")
        Ui.Run(Sub() B().搜尋_bt.PerformClick())
        Assert.Equal("BT01-002", rules())
        Ui.Run(Sub() B().物料清單_dgv.DataSource = Nothing)
        Ui.Run(Sub() B().關鍵字_bt.PerformClick())
        Assert.Equal("BT01-002", rules())

        Ui.Run(Sub() Ui.ClickCell(B().物料清單_dgv, 0, "品名"))
        Assert.Equal({"長", "寬", "厚"}, Ui.Run(Function() B().物料規格_dgv.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso c.Index >= 4).Select(Function(c) c.HeaderText).ToArray()))
        Ui.Run(Sub() Ui.ClickCell(B().物料規格_dgv, 0, "Nomor_Bagian"))
        Assert.Equal("BT01-002-0001", Ui.Run(Function() B().料號1_tb.Text))

        PickNext("BOM測試群組", Ui.Run(Function() B().新群組1_cb.Items.Count))
        Ui.Run(Sub() Ui.Raise(B().新群組1_cb, "OnClick", EventArgs.Empty))
        Assert.Equal("BT01", Ui.Run(Function() B().群組碼_tb.Text))
        Assert.Equal("BT01-001", rules())
    End Sub

    ''' <summary>The picked material as a line, N blank lines, and ticked lines copied from another BOM.</summary>
    <Fact>
    Public Sub Adds_material_lines_blank_lines_and_lines_copied_from_another_bom()
        Dim source = SelectedNewBom()
        Ui.Run(Sub() B().選擇材料新增到明細表_bt.PerformClick())
        Assert.Equal("沒有選擇物料!!", Ui.LastMessage())
        PickMaterial("BT01-002")
        Ui.Run(Sub() B().選擇材料新增到明細表_bt.PerformClick())
        Assert.Equal("BT01-002-0001", Lines(source).Rows(0)("料號"))

        Dim group = Ui.Run(Function() B().群組碼中_cb.Text)
        Dim target = NewBom("BOM" & Tag(), group)
        SelectBom(target)
        Ui.Inputs.Enqueue("two")
        Ui.Run(Sub() B().新增資料2_bt.PerformClick())
        Assert.Equal("你輸入的不是數字!!", Ui.LastMessage())
        Ui.Inputs.Enqueue("2")
        Ui.Run(Sub() B().新增資料2_bt.PerformClick())
        Assert.Equal(2, Lines(target).Rows.Count)

        Ui.Run(Sub() B().TabControl2.SelectedIndex = 1)
        PickNext(group, Ui.Run(Function() B().群組碼中1_cb.Items.Count))
        Ui.Run(Sub() Ui.Raise(B().群組碼中1_cb, "OnClick", EventArgs.Empty))
        SelectBom(source, "BOM表控制1_dgv")
        Ui.Run(Sub()
                   B().全部選擇_bt.PerformClick()
                   B().新增資料1_bt.PerformClick()
               End Sub)
        Assert.Equal("資料插入完成!!", Ui.LastMessage())
        Dim t = Lines(target)
        Assert.Equal({"", "", "BT01-002-0001"}, t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("料號"))).OrderBy(Function(x) x).ToArray())
        Assert.Equal({"B00", "B01", "B02"}, t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("排序"))).ToArray())
    End Sub

    ''' <summary>Replace a line's material, edit and save the lines, show the sort column, delete a line after Yes.</summary>
    <Fact>
    Public Sub Replaces_saves_sorts_and_deletes_lines()
        Dim s = SelectedNewBom()
        Ui.Inputs.Enqueue("2")
        Ui.Run(Sub() B().新增資料2_bt.PerformClick())
        Ui.Run(Sub() Ui.ClickCell(B().BOM表明細_dgv, 0, "數量"))
        Dim first = Ui.Run(Function() B().明細流水_tb.Text)
        PickMaterial("BT01-001")
        Ui.Run(Sub() B().修改明細表上的材料指定_bt.PerformClick())
        Assert.Equal("BT01-001-0001", Db.QueryIn(PROJ, "SELECT 料號 FROM 工程項目BOM表明細 WHERE 明細流水 = @p0", first).Rows(0)(0))

        Ui.Run(Sub()
                   B().BOM表明細_dgv.Rows(1).Cells("數量").Value = 7
                   B().BOM表明細_dgv.Rows(1).Cells("項2").Value = 3
                   B().存檔_bt.PerformClick()
               End Sub)
        Dim second = Lines(s).Rows(1)
        Assert.Equal(7D, CDec(second("數量")))
        Assert.Equal("1.3.0.0.0.0", Levels(second))

        Assert.False(Ui.Run(Function() B().BOM表明細_dgv.Columns(0).Visible))
        Ui.Run(Sub() B().排序2_bt.PerformClick())
        Assert.True(Ui.Run(Function() B().BOM表明細_dgv.Columns(0).Visible))

        Ui.Run(Sub() Ui.ClickCell(B().BOM表明細_dgv, 1, "數量"))
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() B().總表選擇刪除1_bt.PerformClick())
        Assert.Equal(2, Lines(s).Rows.Count)
        Ui.Answers.Enqueue("Yes")
        Ui.Run(Sub() B().總表選擇刪除1_bt.PerformClick())
        Assert.Equal({first}, Lines(s).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("明細流水"))).ToArray())
        Assert.Equal(1, Ui.Run(Function() B().BOM表明細_dgv.Rows.Count))
        ' row 1's 項1 typed into its editor, the lines having been loaded again since the BOM was picked
        Ui.Run(Sub()
                   Ui.MouseClickCell(B().BOM表明細_dgv, 0, "項1")
                   B().BOM表明細_dgv.EditingControl.Text = "5"
                   B().BOM表明細_dgv.EndEdit()
                   B().存檔_bt.PerformClick()
               End Sub)
        Assert.Equal({"B00", "5"}, {CStr(Lines(s).Rows(0)("排序")), Lines(s).Rows(0)("項1").ToString()})
        ' another BOM picked: the line clicked before is not the one replaced
        SelectedNewBom()
        PickMaterial("BT01-002")
        Ui.Run(Sub() B().修改明細表上的材料指定_bt.PerformClick())
        Assert.Equal("請先選擇要修改的資料是哪一筆!!", Ui.LastMessage())
        Assert.Equal("BT01-001-0001", Db.QueryIn(PROJ, "SELECT 料號 FROM 工程項目BOM表明細 WHERE 明細流水 = @p0", first).Rows(0)(0))
    End Sub

    ''' <summary>專案項目BOM表_群組設定 adds (BNnnnn), renames and deletes (typed YES only) groups; an empty name is refused.</summary>
    <Fact>
    Public Sub Manages_bom_groups_in_the_group_dialog()
        Dim name = "組" & Tag(), renamed = "改" & Tag()
        Dim groups = Function() Db.QueryIn(PROJ, "SELECT 群組碼, 中文名稱, 印尼文名稱 FROM 工程項目BOM表群組碼 WHERE 中文名稱 IN (@p0, @p1)", name, renamed)
        Dim total = Function() CInt(Db.QueryIn(PROJ, "SELECT COUNT(*) FROM 工程項目BOM表群組碼").Rows(0)(0))
        Dim before = total()
        Dim row As Func(Of 專案項目BOM表_群組設定, Integer) = Function(g) g.清單_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = renamed).Index
        Dim seen As New List(Of String)
        Ui.WhenShown(Of 專案項目BOM表_群組設定)(
            Sub(g)
                Try
                    g.中文名稱_tb.Text = ""
                    g.新增_bt.PerformClick()
                    seen.Add(Ui.LastMessage() & " " & total())
                    g.中文名稱_tb.Text = name
                    g.新增_bt.PerformClick()
                    Dim t = groups()
                    seen.Add(Ui.LastMessage() & " " & CStr(t.Rows(0)(0)).Length & CStr(t.Rows(0)(0)).Substring(0, 2) & " " & CStr(t.Rows(0)(2)))
                    Ui.ClickCell(g.清單_dgv, g.清單_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = name).Index, 1)
                    g.中文名稱_tb.Text = renamed
                    g.存檔_bt.PerformClick()
                    seen.Add(CStr(groups().Rows(0)(1)) & " " & CStr(groups().Rows(0)(2)))
                    Ui.ClickCell(g.清單_dgv, row(g), 1)
                    Ui.Inputs.Enqueue("yes")
                    g.刪除_bt.PerformClick()
                    seen.Add(CStr(groups().Rows.Count))
                    Ui.Inputs.Enqueue("YES")
                    g.刪除_bt.PerformClick()
                    seen.Add(Ui.LastMessage() & " " & groups().Rows.Count)
                Finally
                    g.Close()
                End Try
            End Sub)
        Ui.Run(Sub() B().群組設定_bt.PerformClick())
        Assert.Equal({"沒有選擇資料!! " & before, "新增完成!! 6BN " & name, renamed & " " & name, "1", "刪除完成!! 0"}, seen.ToArray())
        Assert.Equal(before, total())
    End Sub

    ''' <summary>A line's picture comes from [ERP] 物料圖庫 by its 料號原則; a line without a material shows none.</summary>
    <Fact>
    Public Sub Shows_the_picture_of_the_clicked_line()
        SelectedNewBom()
        Ui.Inputs.Enqueue("1")
        Ui.Run(Sub() B().新增資料2_bt.PerformClick())
        PickMaterial("BT01-001")
        Ui.Run(Sub()
                   B().選擇材料新增到明細表_bt.PerformClick()
                   B().物料圖1_pb.Image = Nothing
               End Sub)
        Dim material = Ui.Run(Function() B().BOM表明細_dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("料號").Value) <> "").Index)
        Ui.Run(Sub() Ui.ClickCell(B().BOM表明細_dgv, material, "數量"))
        Assert.Equal(New Drawing.Size(4, 4), Ui.Run(Function() B().物料圖1_pb.Image.Size))
        Ui.Run(Sub() Ui.ClickCell(B().BOM表明細_dgv, 1 - material, "數量"))
        Assert.Null(Ui.Run(Function() B().物料圖1_pb.Image))
    End Sub

    ''' <summary>BOM表請購數量, as 請購單申請 opens it, hands the multiplier back in NU5.</summary>
    <Fact>
    Public Sub The_bom_multiplier_dialog_returns_the_number_in_NU5()
        Ui.WhenShown(Of BOM表請購數量)(Sub(d)
                                       d.NUD1.Value = 3
                                       d.送出_bt.PerformClick()
                                   End Sub)
        Ui.Run(Sub() Ui.Forms.BOM表請購數量.ShowDialog())
        Assert.Equal(3, CInt(全域變數.NU5))
        Assert.False(Ui.Run(Function() Ui.Forms.BOM表請購數量.Visible))
    End Sub

    ''' <summary>The next numbers: header BOM+8 digits, line BOW+8 digits and group BN+4 digits, each the last one plus 1.</summary>
    <Fact>
    Public Sub Numbers_the_next_bom_line_and_group_after_the_last_one()
        Db.QueryIn(PROJ, "INSERT INTO 工程項目BOM表控制 (流水號, 群組碼, 項目) VALUES ('BOM00999999', 'BN0998', @p0)", "舊" & Tag())
        Db.QueryIn(PROJ, "INSERT INTO 工程項目BOM表明細 (明細流水, 流水號, 排序) VALUES ('BOW09999999', 'BOM00999999', 'B00')")
        Db.QueryIn(PROJ, "INSERT INTO 工程項目BOM表群組碼 (群組碼, 中文名稱, 英文名稱, 印尼文名稱) VALUES ('BN0998', @p0, '', '')", "舊" & Tag())
        Dim g = "組" & Tag()
        Assert.Equal("BN0999", NewGroup(g))
        Dim s = NewBom("BOM" & Tag(), g)
        Assert.Equal("BOM01000000", s)
        SelectBom(s)
        Ui.Inputs.Enqueue("1")
        Ui.Run(Sub() B().新增資料2_bt.PerformClick())
        Assert.Equal("BOW10000000", Lines(s).Rows(0)("明細流水"))
    End Sub
End Class

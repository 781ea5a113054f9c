Imports System.Windows.Forms

''' <summary>物料資料庫 and 市構件分類, driven through their own controls.</summary>
Public Class MaterialTests
    ''' <summary>
    ''' The admin code that protected deletes in these tests accept. The group test sets the 管理密碼
    ''' setting back to this value in its Finally block, so later tests that call Admin(Code10)
    ''' still pass.
    ''' </summary>
    Private Const Code10 As String = "0003065795"
    ''' <summary>
    ''' The 35 class codes a level can take, in order: 9 digits then 26 letters. NextTop steps
    ''' through this string, and the full-level test compares the stored level-4 suffixes against
    ''' it, so its length is the 35 that test expects.
    ''' </summary>
    Private Const Codes As String = "123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

    ''' <summary>
    ''' Every helper and test reaches 物料資料庫 through this function and never keeps the form in a
    ''' field, so how the form is found is changed here only.
    ''' </summary>
    Private Shared Function F() As 物料資料庫
        Return Ui.Forms.物料資料庫
    End Function

    ''' <summary>
    ''' Like F, the class picker is looked up on each call, so Open and the picker tests can check
    ''' Visible without holding an instance.
    ''' </summary>
    Private Shared Function Picker() As 市構件分類
        Return Ui.Forms.市構件分類
    End Function

    ''' <summary>Logs in and opens the form from the menu on a screen-sized main form (what Maximized
    ''' gives under a window manager: below 1900x950 the form hides its panels).</summary>
    Private Shared Sub Open()
        ' This runs before logging in, so a picker left open cannot sit in front of the menu click
        ' that follows.
        Ui.Run(Sub() If Picker.Visible Then Picker.Close()) ' left open by a failed test
        ' The login must come before the menu click, because the 物料資料庫_tsm item opens the form for
        ' the logged-in user.
        Session.LoginAsAdmin()
        Ui.Run(Sub()
                   Ui.Forms.FH_ERP_SYS.Bounds = Screen.PrimaryScreen.Bounds
                   Ui.Forms.FH_ERP_SYS.物料資料庫_tsm.PerformClick()
               End Sub)
        ' The open counts as finished only when the form is visible and 計算分流 is disabled as well.
        ' If WaitFor returns False, the assertion fails the test here instead of in a later step.
        Assert.True(Ui.WaitFor(Function() F.Visible AndAlso Not F.計算分流.Enabled))
        Ui.Pump(200)
        ' The messages raised while opening are dropped, so Said and the Messages.Count comparison
        ' in the group picture test see only what the test's own steps produce.
        Ui.Messages.Clear()
    End Sub

    ''' <summary>
    ''' Call this before the click that brings up 輸入密碼, not after. The handler fills 密碼_tb with the
    ''' code and presses 確定, and each protected click in the tests gets its own Admin call.
    ''' </summary>
    Private Shared Sub Admin(code As String)
        Ui.Pump(200) ' the dialog driver must see the password form closed before it opens again
        Ui.WhenShown(Of 輸入密碼)(Sub(d)
                                   d.密碼_tb.Text = code
                                   d.確定_bt.PerformClick()
                               End Sub)
    End Sub

    ''' <summary>
    ''' Only the latest message is compared, so an earlier message from the same step is not
    ''' checked. Tests that need one of several messages use Assert.Contains on Messages instead.
    ''' </summary>
    Private Shared Sub Said(message As String)
        Assert.Equal(message, Ui.LastMessage())
    End Sub

    Private Shared Function N(table As String, where As String, ParamArray args As Object()) As Integer
        Return CInt(Db.Scalar("SELECT COUNT(*) FROM " & table & " WHERE " & where, args))
    End Function

    ''' <summary>
    ''' The part numbers of a rule come back sorted by 料號, so tests can compare them with ordered
    ''' arrays such as {"TR46A-00", "TR46A-01"}.
    ''' </summary>
    Private Shared Function Parts(rule As String) As String()
        Return Db.Query("SELECT 料號 FROM 物料規格表 WHERE 料號原則 = @p0 ORDER BY 料號", rule).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    ''' <summary>
    ''' The column may be a name or an index. First throws when no row's cell text equals the value,
    ''' which fails the calling test at the lookup.
    ''' </summary>
    Private Shared Function Row(grid As DataGridView, column As Object, value As String) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(column).Value) = value)
    End Function

    ''' <summary>A user's click on the row holding the value (on the UI thread).</summary>
    Private Shared Sub ClickRow(grid As DataGridView, column As Object, value As String, Optional clickColumn As Object = Nothing)
        ' When clickColumn is Nothing, the matched cell itself is clicked. ClickRow(grid, 0,
        ' "TG50", 1) instead finds the row by column 0 and clicks its column 1 cell.
        Ui.ClickCell(grid, Row(grid, column, value).Index, If(clickColumn, column))
    End Sub

    Private Shared Function Listed(grid As Func(Of DataGridView), column As Object) As String()
        ' The grid comes in as a function, so it is looked up inside this Run call rather than by
        ' the caller. Every listed cell's Value must be non-null, because ToString is called on
        ' each one.
        Return Ui.Run(Function() grid().Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(column).Value.ToString()).ToArray())
    End Function

    ''' <summary>Ticks the part's 選擇 box, which stays the grid's current cell as after a user's click.</summary>
    Private Shared Sub Tick(grid As DataGridView, part As String)
        ' The 選擇 cell is made current first and the value is then set on CurrentCell, so the tick
        ' lands where a click would. Because the box stays current, a later source-rule click
        ' reloads the parts and drops the tick, which is why the copy test ticks again.
        grid.CurrentCell = Row(grid, "料號", part).Cells("選擇")
        grid.CurrentCell.Value = True
    End Sub

    Private Shared Sub AddGroup(code As String, name As String)
        Ui.Run(Sub()
                   ' Each toggle is clicked only when it is off, so a second AddGroup in the same
                   ' test leaves the panel open and add mode on instead of switching them back.
                   If Not F.物料群組1_P.Visible Then F.修改群組_bt.PerformClick()
                   If Not F.新增群組_ts.Checked Then Ui.Raise(F.新增群組_ts, "OnClick", EventArgs.Empty)
                   ' Index 1 is the main item every group made here belongs to. The language rows
                   ' checked in the group test carry 主項 建築.
                   F.主項目_cb.SelectedIndex = 1
                   F.群組碼_tb.Text = code
                   F.類別1_tb.Text = name
                   F.群組新增_bt.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Picks the main item, then the group in the group list of the first tab.</summary>
    Private Shared Sub PickGroup(code As String, Optional mainItem As Integer = 1)
        Ui.Run(Sub()
                   F.主項目1_cb.SelectedIndex = mainItem
                   ' The row index is found in 物料群組_dgv by the group code in column 0, but the
                   ' click goes to column 1 of 物料群組_語言_dgv at that index. This only works while
                   ' both grids list the groups in the same row order.
                   Ui.ClickCell(F.物料群組_語言_dgv, Row(F.物料群組_dgv, 0, code).Index, 1)
               End Sub)
    End Sub

    Private Shared Sub PickRule(rule As String)
        ' The rule must already be listed in 物料編碼_dgv, which in practice means its group was
        ' picked earlier in the test.
        Ui.Run(Sub() ClickRow(F.物料編碼_dgv, "料號原則", rule))
    End Sub

    Private Shared Sub AddRule(group As String, rule As String, name As String, Optional mainItem As Integer = 1)
        ' The group is picked first so the new rule is filed under it. The mainItem argument lets
        ' the class picker test pick a group that sits under another main item.
        PickGroup(group, mainItem)
        Ui.Run(Sub()
                   ' Change mode is switched on only when it is off, so repeated AddRule calls do
                   ' not toggle it back before the name and rule are typed.
                   If Not F.改料號原則_ts.Checked Then Ui.Raise(F.改料號原則_ts, "OnClick", EventArgs.Empty)
                   F.物料原則_tb.Text = rule
                   F.品名1_tb.Text = name
                   F.物料原則新增_tb.PerformClick()
               End Sub)
    End Sub

    Private Shared Sub SpecPanel() ' opening it clears its material boxes
        ' Callers run this inside their own Ui.Run block, because it touches the form's controls
        ' directly.
        If Not F.規格表頭_P.Visible Then F.規格表頭設定_bt.PerformClick()
    End Sub

    Private Shared Sub AddHeader(code As String, ParamArray names As String())
        Ui.Run(Sub()
                   SpecPanel()
                   F.規格庫抬頭指定_tb.Text = code
                   Dim boxes = {F.A1_tb, F.A2_tb, F.A3_tb, F.A4_tb, F.A5_tb, F.A6_tb, F.A7_tb, F.A8_tb}
                   ' All eight boxes are written, and those beyond the given names are set to "".
                   ' For example, AddHeader("HE03-T44B", "長", "寬") fills A1 and A2 and clears A3
                   ' to A8, so nothing is left over from the previous header. The header test
                   ' expects that input to be refused.
                   For i = 0 To 7 : boxes(i).Text = If(i < names.Length, names(i), "") : Next
                   F.規格表頭新增_tb.PerformClick()
               End Sub)
    End Sub

    Private Shared Sub AddInfo(rule As String, header As String)
        Ui.Run(Sub()
                   SpecPanel()
                   ' The rule is matched in column 1 of 未指定表頭_dgv and the header in column 0 of
                   ' 規格表頭_dgv. After the add, the spec-library test checks that the rule is gone
                   ' from 未指定表頭_dgv.
                   ClickRow(F.未指定表頭_dgv, 1, rule)
                   ClickRow(F.規格表頭_dgv, 0, header)
                   F.新增物料資訊_bt.PerformClick()
               End Sub)
    End Sub

    ''' <summary>A group with a rule that has the header's spec library: what parts need.</summary>
    Private Shared Sub Material(group As String, rule As String, header As String)
        ' The order matters: the rule needs its group, and AddInfo needs the rule listed. The
        ' header must already exist, so every caller runs AddHeader first.
        AddGroup(group, group & "群組")
        AddRule(group, rule, rule & "品名")
        AddInfo(rule, header)
    End Sub

    Private Shared Sub AddPart(rule As String, ParamArray specs As String())
        PickRule(rule)
        Ui.Run(Sub()
                   Dim boxes = {F.AA1_tb, F.AA2_tb, F.AA3_tb}
                   ' At most three specs can be given, one for each of AA1 to AA3. Boxes without a
                   ' spec keep whatever text they had from an earlier part.
                   For i = 0 To specs.Length - 1 : boxes(i).Text = specs(i) : Next
                   F.新增物料料號_bt.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Answers the pick list that CB選擇清單 opens (下拉清單_2, or 下拉清單_1 for long lists).</summary>
    Private Shared Sub Choose(text As String)
        ' Handlers for both pick-list forms are set up because either one may open. The button or
        ' list item whose text equals the wanted text is the one chosen.
        Ui.WhenShown(Of 下拉清單_2)(Sub(d) d.清單_flp.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick())
        Ui.WhenShown(Of 下拉清單_1)(Sub(d)
                                     d.清單_lb.SelectedItem = text
                                     d.確定_bt.PerformClick()
                                 End Sub)
    End Sub

    ''' <summary>A picture file and its path as a drop on Linux hands it over (with "/").</summary>
    Private Shared Function Picture(name As String, color As Drawing.Color, ByRef bytes As Byte()) As String
        ' A GUID is put in front of the name so each call writes a new file in the shared
        ' fherp-pictures folder. The name's ending picks the format: ".png" gives PNG and anything
        ' else gives JPEG.
        Dim file = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "fherp-pictures")).FullName, Guid.NewGuid().ToString("N") & name)
        Using b As New Drawing.Bitmap(8, 8)
            Drawing.Graphics.FromImage(b).Clear(color)
            b.Save(file, If(name.EndsWith(".png"), Drawing.Imaging.ImageFormat.Png, Drawing.Imaging.ImageFormat.Jpeg))
        End Using
        ' The bytes are read back from the saved file rather than from the bitmap, so the tests
        ' compare stored pictures against exactly what is on disk.
        bytes = IO.File.ReadAllBytes(file)
        Return file
    End Function

    ''' <summary>A file dragged from Explorer onto the box: its DragEnter handler runs with the path.</summary>
    Private Shared Sub Drop(box As Control, path As String)
        ' The data object carries one path under FileDrop, with Copy allowed and no effect set
        ' yet. Only the DragEnter handler is raised; no DragDrop follows.
        Ui.Raise(box, "OnDragEnter", New DragEventArgs(New DataObject(DataFormats.FileDrop, {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
    End Sub

    ''' <summary>Types a new file's path into the next save dialog and presses Save. The dialog starts in that
    ''' empty folder: Mono's file dialog can deadlock stopping its thumbnails in a folder with pictures.</summary>
    Private Shared Function SaveAs(dialog As FileDialog) As String
        ' Each call uses a new GUID-named folder that is still empty when the dialog opens, and
        ' the file is named saved.jpg inside it.
        Dim path = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName, "saved.jpg")
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        dialog.InitialDirectory = IO.Path.GetDirectoryName(path)
        ' The dialog's private fileNameComboBox and openSaveButton fields are read by reflection
        ' to type the path and press Save. Call this before the click that shows the dialog, as
        ' both download steps do within the same Run block.
        Ui.WhenShown(Of Form)(Sub(d)
                                 CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
                                 CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                             End Sub)
        Return path
    End Function

    ''' <summary>Opens 市構件分類 from the form and leaves it open for the test to drive.</summary>
    Private Shared Sub OpenPicker()
        ' The handler does nothing, so the picker stays open for the test to drive.
        Ui.WhenShown(Of 市構件分類)(Sub(d) Return)
        ' The click is posted with BeginInvoke so the picker's modal loop starts after this Run
        ' call returns. A direct click would not return until the modal picker closed.
        Ui.Run(Sub() F.BeginInvoke(New MethodInvoker(Sub() F.市構件_bt.PerformClick())))
        Assert.True(Ui.WaitFor(Function() Picker.Visible AndAlso Picker.Modal))
        Ui.Pump(200)
    End Sub

    ''' <summary>The level-1 code the picker gives next, after the highest one stored.</summary>
    Private Shared Function NextTop() As String
        Dim last = Db.Scalar("SELECT MAX(編碼) FROM 物料舊分類 WHERE 層級 = '1'")
        ' With no level-1 row stored, the first code "1" is returned. Otherwise the character
        ' after the highest code in Codes is returned: a stored maximum of "3" has index 2, and
        ' Codes(3) is "4". A level whose maximum is already "Z" would index past the end of Codes.
        Return If(IsDBNull(last), "1", Codes(Codes.IndexOf(CStr(last)) + 1).ToString())
    End Function

    ''' <summary>Adds a class at the level (1-4) under the one clicked above, through its ADD button.</summary>
    Private Shared Sub AddClass(level As Integer, name As String, Optional clickCode As String = Nothing)
        ' The queued text is what the new class gets as its name, as the assertions on 項目 show.
        Ui.Inputs.Enqueue(name)
        Ui.Run(Sub()
                   ' The grid and button are found by name: for level 3 with clickCode c2, the row
                   ' with 編碼 c2 in 群組2_dgv is clicked, then ADD3_tb is pressed. Without clickCode,
                   ' whatever is selected in the level above stays, as in the full-level loop.
                   If clickCode IsNot Nothing Then ClickRow(CType(Picker.Controls("群組" & level - 1 & "_dgv"), DataGridView), "編碼", clickCode)
                   CType(Picker.Controls("ADD" & level & "_tb"), Button).PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Groups_add_list_and_delete_with_the_admin_code()
        Open()
        AddGroup("TG25", "測試群組25")
        Said("存檔完成!!")
        Assert.Equal(1, N("物料群組", "群組碼 = 'TG25'"))
        ' Each new group gets three language rows, all carrying the given name and the main item
        ' 建築.
        Assert.Equal(3, N("物料群組轉語言", "群組碼 = 'TG25' AND 群組 = N'測試群組25' AND 主項 = N'建築'"))
        PickGroup("TG25")
        Assert.Equal("測試群組25", Ui.Run(Function() F.類別2_tb.Text))
        ' A second add with the same code is refused even though the name differs.
        AddGroup("TG25", "另一個名")
        Said("資料重複，請從新輸入或檢查?")
        ' "1234" is not the admin code, so the delete is refused and the group stays.
        Admin("1234")
        Ui.Run(Sub() F.群組刪除_bt.PerformClick())
        Said("你沒有權限刪除群組!!")
        Assert.Equal(1, N("物料群組", "群組碼 = 'TG25'"))
        ' the admin code is the 管理密碼 setting
        Ui.Run(Sub() Global.FH_ERP_SYS.My.MySettings.Default("管理密碼") = "T25-code")
        ' The Finally block puts the setting back to Code10 even when an assertion fails, so later
        ' tests that delete with Code10 are not affected.
        Try
            ' Code10 is refused while the setting holds "T25-code", which shows the check reads
            ' the setting instead of a fixed value.
            Admin(Code10)
            Ui.Run(Sub() F.群組刪除_bt.PerformClick())
            Said("你沒有權限刪除群組!!")
            Admin("T25-code")
            ' Two YES answers are queued for the delete, one for each confirmation the group
            ' delete asks for.
            Ui.Inputs.Enqueue("YES") : Ui.Inputs.Enqueue("YES")
            Ui.Run(Sub() F.群組刪除_bt.PerformClick())
        Finally
            Ui.Run(Sub() Global.FH_ERP_SYS.My.MySettings.Default("管理密碼") = Code10)
        End Try
        Assert.Equal(0, N("物料群組", "群組碼 = 'TG25'"))
        Assert.Equal(0, N("物料群組轉語言", "群組碼 = 'TG25'"))
    End Sub

    <Fact>
    Public Sub Rules_add_with_the_placeholder_picture_and_delete_with_the_admin_code()
        Open()
        AddGroup("TG34", "規則群組")
        AddRule("TG34", "TR34A", "測試品名")
        Said("新增完成!!")
        Assert.Equal(1, N("物料編碼庫", "群組碼 = 'TG34' AND 料號原則 = 'TR34A' AND 原則說明 = N'測試品名' AND 單位 = 'PCS'"))
        Assert.Equal(3, N("物料編碼庫轉語言", "群組碼 = 'TG34' AND 料號原則 = 'TR34A' AND 品名 = N'測試品名'"))
        ' A new rule gets version V01 of 物料圖庫 holding the bytes of LOGG.jpg from the application's
        ' startup folder. That placeholder is why the pictures test's first 圖檔入系統 upload is
        ' refused.
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Ui.Run(Function() Application.StartupPath), "LOGG.jpg")),
                     CType(Db.Scalar("SELECT 圖檔 FROM 物料圖庫 WHERE 料號原則 = 'TR34A' AND 版本 = 'V01'"), Byte()))
        AddRule("TG34", "TR34A", "別的")
        Said("資料重複，請從新輸入或檢查?")
        ' An empty name is refused as incomplete input, and the count below shows that neither
        ' refused add wrote a row.
        AddRule("TG34", "TR34B", "")
        Said("資料有缺或有誤，請重新檢查!!")
        Assert.Equal(1, N("物料編碼庫", "料號原則 LIKE 'TR34%'"))
        ' the rule deleted, only with the admin code
        PickGroup("TG34")
        PickRule("TR34A")
        Admin("1234")
        Ui.Run(Sub() F.物料原則刪除_tb.PerformClick())
        Said("你沒有權限刪除物料!!")
        Admin(Code10)
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub() F.物料原則刪除_tb.PerformClick())
        Said("刪除完成!!")
        ' Deleting a rule removes its rows from all five tables, including its spec library entry
        ' and its parts.
        For Each table In {"物料編碼庫", "物料編碼庫轉語言", "物料圖庫", "物料資訊控制表", "物料規格表"}
            Assert.Equal(0, N(table, "料號原則 = 'TR34A'"))
        Next
    End Sub

    <Fact>
    Public Sub Rule_rename_units_and_recode_with_the_admin_code()
        Open()
        AddHeader("HE03-T35", "長", "寬", "高")
        Material("TG35", "TR35A", "HE03-T35")
        AddPart("TR35A", "10", "20", "30")
        PickGroup("TG35")
        PickRule("TR35A")
        Ui.Run(Sub()
                   ' A click on the 單位 cell of a rule with parts opens its editor (EditOnEnter), which
                   ' keeps the focus while the parts reload, and the unit is typed into it.
                   Dim g = F.物料編碼_dgv
                   Dim cell = Row(g, "料號原則", "TR35A").Cells("單位")
                   Ui.MouseClickCell(g, cell.RowIndex, "單位")
                   Assert.Same(cell, g.CurrentCell)
                   g.EditingControl.Text = "SET"
                   g.EndEdit()
                   ' The edited row is still found with 項次 "1" after the parts reload.
                   Assert.Equal("1", Row(g, "料號原則", "TR35A").Cells("項次").Value.ToString())
                   F.品名1_tb.Text = "新名"
                   F.修改品名後存檔_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        Assert.Equal(1, N("物料編碼庫", "料號原則 = 'TR35A' AND 原則說明 = N'新名' AND 單位 = 'SET'"))
        Assert.Equal(3, N("物料編碼庫轉語言", "料號原則 = 'TR35A' AND 品名 = N'新名'"))
        ' In batch mode a ticked row takes the name edited in the list.
        PickGroup("TG35")
        ' In batch mode, the rule clicked next is ticked, and the save takes the name edited in
        ' its list cell rather than the 品名1_tb box.
        Ui.Run(Sub() Ui.Raise(F.批量選擇_ts, "OnClick", EventArgs.Empty))
        PickRule("TR35A")
        Ui.Run(Sub()
                   Row(F.物料編碼_dgv, "料號原則", "TR35A").Cells("物料品名").Value = "批量名"
                   F.修改品名後存檔_bt.PerformClick()
               End Sub)
        Assert.Equal(1, N("物料編碼庫", "料號原則 = 'TR35A' AND 原則說明 = N'批量名'"))
        ' A new rule code needs the admin code.
        PickGroup("TG35")
        PickRule("TR35A")
        Ui.Run(Sub()
                   Ui.Raise(F.改料號原則_ts, "OnClick", EventArgs.Empty)
                   F.物料原則_tb.Text = "TR35B"
               End Sub)
        Admin("1234")
        ' With the wrong code, the save leaves the old rule code in place.
        Ui.Run(Sub() F.修改品名後存檔_bt.PerformClick())
        Assert.Equal(1, N("物料編碼庫", "料號原則 = 'TR35A'"))
        Admin(Code10)
        Ui.Run(Sub() F.修改品名後存檔_bt.PerformClick())
        Said("存檔完成!!")
        Assert.Equal(1, N("物料編碼庫", "群組碼 = 'TG35' AND 料號原則 = 'TR35B' AND 原則說明 = N'批量名'"))
        ' The rule's picture row follows it to the new code as well.
        Assert.Equal(1, N("物料圖庫", "群組碼 = 'TG35' AND 料號原則 = 'TR35B'"))
        Assert.Equal(0, N("物料編碼庫", "料號原則 = 'TR35A'"))
    End Sub

    ''' <summary>A group given a new code: the recode reaches every table that holds the code.</summary>
    <Fact>
    Public Sub Group_recode_cascades_across_its_tables()
        Open()
        AddGroup("TG30", "改碼群組")
        AddRule("TG30", "TR30A", "改碼品名")
        ' Order lines are inserted straight into the database so the recode can be checked beyond
        ' the material tables. Note that this table holds the rule in 群組原則, not 料號原則.
        Db.Query("INSERT INTO 請購單明細表 (請購單號, 群組碼, 群組原則, 料號) VALUES ('RQ30', 'TG30', 'TR30A', 'TR30A0001')")
        Db.Query("INSERT INTO 採購單明細表 (採購單號, 群組碼, 料號原則, 料號) VALUES ('PO30', 'TG30', 'TR30A', 'TR30A0001')")
        PickGroup("TG30")
        ' The queued text is the new group code, which the assertions then find as TG30N.
        Ui.Inputs.Enqueue("TG30N")
        Ui.Run(Sub()
                   If Not F.物料群組1_P.Visible Then F.修改群組_bt.PerformClick()
                   Ui.Raise(F.修改群組_ts, "OnClick", EventArgs.Empty)
                   F.類別1_tb.Text = "改碼後群組"
                   F.群組修改_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        Assert.Equal(3, N("物料群組轉語言", "群組碼 = 'TG30N' AND 群組 = N'改碼後群組'"))
        ' For each of the six tables, no row may keep the old code and at least one must carry the
        ' new one.
        For Each table In {"物料群組", "物料編碼庫", "物料編碼庫轉語言", "物料圖庫", "請購單明細表", "採購單明細表"}
            Assert.Equal(0, N(table, "群組碼 = 'TG30'"))
            Assert.NotEqual(0, N(table, "群組碼 = 'TG30N'"))
        Next
    End Sub

    <Fact>
    Public Sub Ticked_materials_move_to_another_group()
        Open()
        AddGroup("TG32A", "轉出群組")
        AddGroup("TG32B", "轉入群組")
        AddRule("TG32A", "TR32A", "搬移品名")
        PickGroup("TG32A")
        ' Before batch mode is on and a rule is ticked, the transfer is refused with a message and
        ' nothing moves.
        Ui.Run(Sub() F.群組轉換_bt.PerformClick())
        Said("清單中沒有勾選要轉換群組的物料!!")
        Ui.Run(Sub() Ui.Raise(F.批量選擇_ts, "OnClick", EventArgs.Empty))
        PickRule("TR32A")
        ' The answer is set up before the 新群組1_cb click below opens the pick list, so the target
        ' group is picked as soon as the list appears.
        Choose("轉入群組")
        Ui.Run(Sub()
                   Ui.Raise(F.新群組1_cb, "OnClick", EventArgs.Empty)
                   F.群組轉換_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        For Each table In {"物料編碼庫", "物料編碼庫轉語言", "物料圖庫"}
            ' The moved rule must be left in no other group in any of the three tables, and must
            ' be present under TG32B.
            Assert.Equal(0, N(table, "料號原則 = 'TR32A' AND 群組碼 <> 'TG32B'"))
            Assert.NotEqual(0, N(table, "料號原則 = 'TR32A' AND 群組碼 = 'TG32B'"))
        Next
    End Sub

    <Fact>
    Public Sub Drawing_number_groups_for_four_main_items()
        Open()
        Ui.Inputs.Enqueue("TSTDW033") ' 8 characters: nothing opens
        Ui.Run(Sub() F.新增圖號群組_bt.PerformClick())
        Assert.False(Ui.Run(Function() F.物料群組2_P.Visible))
        ' A nine-character drawing number opens the panel, and 新增圖號群組A_bt then adds one group per
        ' main item, four in all, each coded with the main item, a hyphen, the number and 系列.
        Ui.Inputs.Enqueue("TSTDW0033")
        Ui.Run(Sub()
                   F.新增圖號群組_bt.PerformClick()
                   F.新增圖號群組A_bt.PerformClick()
               End Sub)
        Said("新增程式執行完畢，共新增 [4] 筆群組資料!!")
        Assert.Equal(4, N("物料群組", "群組碼 LIKE '%-TSTDW0033系列'"))
        ' For the 鋼構 group, each of the three language rows uses the group code itself as the
        ' name.
        Assert.Equal(3, N("物料群組轉語言", "群組碼 = N'鋼構-TSTDW0033系列' AND 群組 = 群組碼 AND 主項 = N'鋼構'"))
        ' Running the add again writes nothing, because all four groups already exist.
        Ui.Run(Sub() F.新增圖號群組A_bt.PerformClick())
        Said("新增程式執行完畢，共新增 [0] 筆群組資料!!")
    End Sub

    ''' <summary>One material's picture replaced, downloaded, deleted and uploaded.</summary>
    <Fact>
    Public Sub Material_pictures_replace_download_delete_and_upload()
        Open()
        AddGroup("TG38", "圖片群組")
        AddRule("TG38", "TR38A", "圖片品名")
        Dim red As Byte() = Nothing, blue As Byte() = Nothing, green As Byte() = Nothing
        Dim redFile = Picture("r.png", Drawing.Color.Red, red), blueFile = Picture("b.jpg", Drawing.Color.Blue, blue), greenFile = Picture("g.png", Drawing.Color.Green, green)
        Dim Upload = Sub(file As String, button As Func(Of Button))
                         Ui.Run(Sub()
                                    Drop(F.檔案名稱_tb, file)
                                    button().PerformClick()
                                End Sub)
                     End Sub
        Dim DeletePicture = Sub()
                                PickRule("TR38A")
                                Admin(Code10)
                                Ui.Inputs.Enqueue("YES")
                                Ui.Run(Sub() F.刪除圖檔_bt.PerformClick())
                            End Sub
        PickGroup("TG38")
        PickRule("TR38A")
        ' The rule already has the placeholder picture from AddRule, so a plain upload is refused.
        ' Replacing it with 圖片修改_bt stores the red picture as version V02.
        Upload(redFile, Function() F.圖檔入系統_bt)
        Said("該欄位已經有物料圖片無法再加入圖片!!")
        ' The rule is clicked again before each action, so each action works on a freshly selected
        ' rule.
        PickRule("TR38A")
        Upload(redFile, Function() F.圖片修改_bt)
        Said("存檔完成!!")
        Assert.Equal(red, CType(Db.Scalar("SELECT 圖檔 FROM 物料圖庫 WHERE 料號原則 = 'TR38A' AND 版本 = 'V02'"), Byte()))
        ' download
        Dim saved = ""
        PickRule("TR38A")
        Ui.Run(Sub()
                   saved = SaveAs(F.SaveFileDialog1)
                   F.下載圖片_bt.PerformClick()
               End Sub)
        Said("下載完成!!")
        Assert.Equal(red, IO.File.ReadAllBytes(saved))
        ' delete, only with the admin code
        PickRule("TR38A")
        ' Deleting a picture needs the admin code as well; "1234" is refused here, and
        ' DeletePicture then deletes with Code10 and a YES answer.
        Admin("1234")
        Ui.Run(Sub() F.刪除圖檔_bt.PerformClick())
        Said("你沒有權限刪除圖片!!")
        DeletePicture()
        Assert.Equal(0, N("物料圖庫", "料號原則 = 'TR38A'"))
        ' the rules without a picture, then an upload for one rule, and as the default of every listed
        ' rule without one
        Ui.Run(Sub() F.讀取無圖片資料_bt.PerformClick())
        ' After the delete, the rule shows up in the no-picture list with an empty Image No.
        Assert.Equal("", Ui.Run(Function() Row(F.物料編碼_dgv, "料號原則", "TR38A").Cells("Image No").Value.ToString()))
        PickRule("TR38A")
        Upload(blueFile, Function() F.圖檔入系統_bt)
        Said("上傳完畢!!")
        ' Once every picture of the rule is gone, a plain upload is accepted and numbered V01
        ' again.
        Assert.Equal(blue, CType(Db.Scalar("SELECT 圖檔 FROM 物料圖庫 WHERE 群組碼 = 'TG38' AND 料號原則 = 'TR38A' AND 版本 = 'V01'"), Byte()))
        DeletePicture()
        PickGroup("TG38")
        ' With the batch-default box checked and only the group picked, the upload becomes the
        ' picture of each listed rule that has none. The query below, without a version, expects
        ' TR38A's only picture to be green.
        Ui.Run(Sub() F.批量導入預設圖片_ch.Checked = True)
        Upload(greenFile, Function() F.圖檔入系統_bt)
        Said("上傳完畢!!")
        Assert.Equal(green, CType(Db.Scalar("SELECT 圖檔 FROM 物料圖庫 WHERE 料號原則 = 'TR38A'"), Byte()))
    End Sub

    ''' <summary>A group picture uploaded and downloaded.</summary>
    <Fact>
    Public Sub Group_picture_upload_and_download()
        Open()
        AddGroup("TG40", "群組圖片")
        Dim red As Byte() = Nothing
        Dim redFile = Picture("g.png", Drawing.Color.Red, red)
        PickGroup("TG40")
        Ui.Run(Sub()
                   Drop(F.檔案名稱1_tb, redFile)
                   F.圖檔入系統1_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        ' A group picture is stored in 物料群組 itself, in the 圖片 column of the V00 row, not in 物料圖庫.
        Assert.Equal(red, CType(Db.Scalar("SELECT 圖片 FROM 物料群組 WHERE 群組碼 = 'TG40' AND 版本 = 'V00'"), Byte()))
        Dim saved = ""
        PickGroup("TG40")
        Ui.Run(Sub()
                   saved = SaveAs(F.SaveFileDialog1)
                   F.下載圖片1_bt.PerformClick()
               End Sub)
        Said("下載完成!!")
        Assert.Equal(red, IO.File.ReadAllBytes(saved))
        ' the save dialog cancelled: nothing is written and nothing is said
        Dim before = Ui.Messages.Count
        ' Closing the dialog form cancels the save. The fresh empty folder keeps the dialog out of
        ' the picture folder, as the SaveAs note explains.
        Ui.WhenShown(Of Form)(Sub(d) d.Close())
        Ui.Run(Sub()
                   F.SaveFileDialog1.InitialDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
                   F.下載圖片1_bt.PerformClick()
               End Sub)
        ' An equal message count shows that a cancelled download says nothing.
        Assert.Equal(before, Ui.Messages.Count)
    End Sub

    <Fact>
    Public Sub Spec_headers_add_modify_and_delete_with_the_admin_code()
        Open()
        AddHeader("HE03-T44", "長", "寬", "高")
        Said("新增完成!!")
        ' As with groups, each header is stored once per language, giving three rows.
        Assert.Equal(3, N("規格庫抬頭", "規格庫抬頭指定 = 'HE03-T44' AND A1 = N'長' AND A3 = N'高'"))
        AddHeader("HE03-T44", "長", "寬", "高")
        Said("資料重複，請從新輸入或檢查?")
        ' A header with only A1 and A2 filled is refused and leaves no row behind.
        AddHeader("HE03-T44B", "長", "寬")
        Said("資料有缺或有誤，請重新檢查!!")
        Assert.Equal(0, N("規格庫抬頭", "規格庫抬頭指定 = 'HE03-T44B'"))
        ' The language row picked in the list is modified.
        Ui.Run(Sub()
                   ClickRow(F.規格表頭_dgv, 0, "HE03-T44")
                   F.A2_tb.Text = "深"
                   F.規格表頭修改_tb.PerformClick()
               End Sub)
        Said("存檔完成!!")
        ' Only the language row picked in the list changes; the other two keep 寬 in A2.
        Assert.Equal(1, N("規格庫抬頭", "規格庫抬頭指定 = 'HE03-T44' AND A2 = N'深' AND 語言 = N'繁體中文'"))
        Assert.Equal(2, N("規格庫抬頭", "規格庫抬頭指定 = 'HE03-T44' AND A2 = N'寬'"))
        ' Code10, accepted for the rule and picture deletes, is refused for deleting a spec
        ' header.
        Admin(Code10)
        Ui.Run(Sub() F.規格表頭刪除_tb.PerformClick())
        Said("你沒有權限刪除規格表頭!!")
        Admin("ADMIN_PASSWORD_PLACEHOLDER")
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub() F.規格表頭刪除_tb.PerformClick())
        Said("刪除完成!!")
        Assert.Equal(0, N("規格庫抬頭", "規格庫抬頭指定 = 'HE03-T44'"))
    End Sub

    <Fact>
    Public Sub Spec_library_assign_modify_and_delete()
        Open()
        AddHeader("HE03-T45", "長", "寬", "高")
        AddHeader("HE04-T45", "長", "寬", "高", "重")
        Material("TG45", "TR45A", "HE03-T45")
        Said("存檔完成!!")
        ' The spec library number comes with the header: HE03-T45 gives SQLB03 here, and HE04-T45
        ' gives SQLB04 after the change below.
        Assert.Equal(1, N("物料資訊控制表", "群組碼 = 'TG45' AND 料號原則 = 'TR45A' AND 品名 = N'TR45A品名' AND 規格庫編號 = 'SQLB03' AND 規格庫抬頭指定 = 'HE03-T45'"))
        ' Once the rule has a spec library, it no longer appears among the rules without a header.
        Assert.DoesNotContain("TR45A", Listed(Function() F.未指定表頭_dgv, 1))
        PickGroup("TG45")
        ' The YES answers the confirmation that the modification asks for.
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub()
                   SpecPanel()
                   ClickRow(F.物料編碼_dgv, "料號原則", "TR45A")
                   ClickRow(F.規格表頭_dgv, 0, "HE04-T45")
                   F.修改物料資訊_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        Assert.Equal(1, N("物料資訊控制表", "料號原則 = 'TR45A' AND 規格庫編號 = 'SQLB04' AND 規格庫抬頭指定 = 'HE04-T45'"))
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub() F.刪除物料資訊_bt.PerformClick())
        Said("刪除完成!!")
        Assert.Equal(0, N("物料資訊控制表", "料號原則 = 'TR45A'"))
    End Sub

    ''' <summary>Part numbers, and the suffix rule: a rule of 5+ characters numbers its parts -00, -01…,
    ''' a shorter one 0001, 0002…, counting on from the highest suffix stored.</summary>
    <Fact>
    Public Sub Part_numbers_add_edit_delete_renumber_and_stock_default()
        Open()
        AddHeader("HE03-T46", "長", "寬", "高")
        Material("TG46", "TR46A", "HE03-T46")
        ' T46B has four characters, so its parts are numbered 0001, 0002 and so on, while the
        ' five-character TR46A numbers its parts -00 and -01.
        AddRule("TG46", "T46B", "四碼品名")
        AddInfo("T46B", "HE03-T46")
        PickGroup("TG46")
        AddPart("TR46A", "10", "20", "30")
        Said("存檔完成!!")
        AddPart("TR46A", "11", "21", "31")
        AddPart("T46B", "1", "2", "3")
        AddPart("T46B", "4", "5", "6")
        Assert.Equal({"TR46A-00", "TR46A-01"}, Parts("TR46A"))
        Assert.Equal({"T46B0001", "T46B0002"}, Parts("T46B"))
        ' A new part starts with S1 and S8 set and a maximum stock of 0; closing the form later
        ' turns that 0 into 999.
        Assert.Equal(1, N("物料規格表", "料號 = 'T46B0002' AND 群組碼 = 'TG46' AND A1 = '4' AND A3 = '6' AND S1 = 1 AND S8 = 1 AND 最高庫存量 = 0"))
        ' a part's specs and stock limits edited and saved
        Ui.Run(Sub()
                   Dim r = Row(F.物料明細1_dgv, "料號", "T46B0001")
                   ' Cell 4 of the row is A1, as the saved A1 = '7' shows. The stock limits are
                   ' set in their named columns.
                   r.Cells(4).Value = "7" : r.Cells("最低庫存量").Value = 5 : r.Cells("最高庫存量").Value = 50
                   F.修改物料規格_存量存檔_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        Assert.Equal(1, N("物料規格表", "料號 = 'T46B0001' AND A1 = '7' AND 最低庫存量 = 5 AND 最高庫存量 = 50 AND 排序 = '1'"))
        ' Deleting: a part on a requisition stays, an unused one goes.
        Db.Query("INSERT INTO 請購單明細表 (請購單號, 群組碼, 群組原則, 料號) VALUES ('RQ46', 'TG46', 'T46B', 'T46B0001')")
        Ui.Run(Sub()
                   F.TabControl1.SelectedTab = F.SYSTEM_tp
                   F.Reset_bt.PerformClick()
                   F.TabControl1.SelectedTab = F.物料群組_物料編碼_物料圖片_tp
                   ClickRow(F.物料明細1_dgv, "料號", "T46B0001")
                   F.刪除料號_bt.PerformClick()
               End Sub)
        Said("該料號已被使用，無法刪除!!")
        Ui.Run(Sub()
                   ClickRow(F.物料明細1_dgv, "料號", "T46B0002")
                   F.刪除料號_bt.PerformClick()
               End Sub)
        Said("刪除完成!!")
        Assert.Equal({"T46B0001"}, Parts("T46B"))
        ' Renumbered from 97, and carried into the lines that use the part.
        Ui.Run(Sub()
                   ' Renumbering from 97 gives the next number, 98, in the form with a hyphen and
                   ' four digits: T46B0001 becomes T46B-0098.
                   F.編碼_tb.Text = "97"
                   F.料號修改_bt.PerformClick()
                   F.料號修改存檔_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        Assert.Equal({"T46B-0098"}, Parts("T46B"))
        ' The requisition line that used the part is rewritten to the new number.
        Assert.Equal("T46B-0098", Db.Scalar("SELECT 料號 FROM 請購單明細表 WHERE 請購單號 = 'RQ46'"))
        AddPart("T46B", "8", "9", "0")
        ' The next part counts on from the highest suffix, 98, giving 99 in the rule's own style
        ' without a hyphen: T46B0099.
        Assert.Equal({"T46B-0098", "T46B0099"}, Parts("T46B"))
        ' closing the form sets a maximum stock of 0 to 999
        Ui.Run(Sub() F.Close())
        ' Closing the form sets only the maximums of 0 to 999. The 50 saved earlier stays.
        Assert.Equal(1, N("物料規格表", "料號 = 'TR46A-00' AND 最高庫存量 = 999"))
        Assert.Equal(1, N("物料規格表", "料號 = 'T46B-0098' AND 最高庫存量 = 50"))
    End Sub

    <Fact>
    Public Sub Specs_copy_clone_and_batch_delete()
        Open()
        AddHeader("HE03-T50", "長", "寬", "高")
        Material("TG50", "TR50A", "HE03-T50")
        PickGroup("TG50")
        AddPart("TR50A", "1", "2", "3")
        AddPart("TR50A", "4", "5", "6")
        AddRule("TG50", "TR50B", "目標品名")
        AddInfo("TR50B", "HE03-T50")
        PickGroup("TG50")
        ' Only the ticked part of TR50A is copied to TR50B.
        Ui.Run(Sub()
                   F.TabControl1.SelectedTab = F.物料規格批量複製_tp
                   ClickRow(F.物料群組_語言2_dgv, 0, "TG50", 1)
                   ClickRow(F.物料資訊1_dgv, 1, "TR50A")
                   ' The tick must be made again after the TR50B click, because that reload drops
                   ' it.
                   Tick(F.物料明細2_dgv, "TR50A-01")
                   ' another source rule clicked while the ticked box is current reloads the parts
                   ClickRow(F.物料資訊1_dgv, 1, "TR50B")
                   ClickRow(F.物料資訊1_dgv, 1, "TR50A")
                   Tick(F.物料明細2_dgv, "TR50A-01")
                   ' The target is chosen in the second pair of grids, with the group and then the
                   ' rule; only ticked source parts are copied.
                   ClickRow(F.物料群組_語言3_dgv, 0, "TG50", 1)
                   ClickRow(F.物料資訊2_dgv, 1, "TR50B")
                   F.資料複製_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        ' The copy numbers its part TR50B-0001 and copies the specs of the ticked part TR50A-01,
        ' not of TR50A-00.
        Assert.Equal({"TR50B-0001"}, Parts("TR50B"))
        Assert.Equal(1, N("物料規格表", "料號 = 'TR50B-0001' AND 群組碼 = 'TG50' AND A1 = '4' AND A3 = '6'"))
        ' batch delete of the ticked parts, for levels 0 and 1 only
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub()
                   全域變數.登入人級別 = "02"
                   Tick(F.物料明細3_dgv, "TR50B-0001")
                   F.批量刪除_bt.PerformClick()
                   全域變數.登入人級別 = "00"
               End Sub)
        ' The queued YES is cleared in case the refused attempt left it unanswered, so it cannot
        ' answer a later prompt.
        Ui.Inputs.Clear()
        Assert.Equal({"TR50B-0001"}, Parts("TR50B"))
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub()
                   Tick(F.物料明細3_dgv, "TR50B-0001")
                   F.批量刪除_bt.PerformClick()
               End Sub)
        ' The delete message is checked anywhere in Messages, not only as the last one.
        Assert.Contains("刪除完成!!", Ui.Messages)
        Assert.Empty(Parts("TR50B"))
        ' TR50A cloned as TR50C with its picture, spec library and parts.
        Ui.Run(Sub()
                   F.TabControl1.SelectedTab = F.物料檔案快速拷貝_tp
                   ClickRow(F.物料群組_語言4_dgv, 0, "TG50", 1)
                   ClickRow(F.物料資訊3_dgv, 1, "TR50A")
                   F.料號原則5_tb.Text = "TR50C"
                   F.物料品名2_tb.Text = "複製品名"
                   F.資料複製1_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        Assert.Equal(1, N("物料編碼庫", "群組碼 = 'TG50' AND 料號原則 = 'TR50C' AND 原則說明 = N'複製品名'"))
        Assert.Equal(1, N("物料資訊控制表", "料號原則 = 'TR50C' AND 規格庫編號 = 'SQLB03' AND 規格庫抬頭指定 = 'HE03-T50'"))
        ' The clone's picture bytes must equal those of its source rule.
        Assert.Equal(Db.Scalar("SELECT 圖檔 FROM 物料圖庫 WHERE 料號原則 = 'TR50A'"), Db.Scalar("SELECT 圖檔 FROM 物料圖庫 WHERE 料號原則 = 'TR50C'"))
        ' Both TR50A parts are cloned under TR50C.
        Assert.Equal(2, Parts("TR50C").Length)
        ' Pressing the clone button again with TR50C still typed is refused as a duplicate.
        Ui.Run(Sub() F.資料複製1_bt.PerformClick())
        Said("資料重複，請從新輸入或檢查?")
    End Sub

    <Fact>
    Public Sub New_five_level_groups_and_their_materials()
        Open()
        AddHeader("HE03-T53", "長", "寬", "高")
        Material("TG53", "TR53A", "HE03-T53")
        ' The count of distinct 編號 before the add lets the test check that exactly one new group
        ' number appears.
        Dim before = CInt(Db.Scalar("SELECT COUNT(DISTINCT 編號) FROM 物料新群組"))
        ' A new group: blank levels are NA.
        Ui.Run(Sub()
                   F.TabControl1.SelectedTab = F.物料新群組_tp
                   F.刷新_bt.PerformClick()
                   F.DA_1.Text = "測試一層" : F.DB_1.Text = "Layer one" : F.DC_1.Text = "Lapisan satu"
                   F.新增_bt.PerformClick()
               End Sub)
        Said("新增完成!!")
        Dim code = Ui.Run(Function() F.新群組編號_tb.Text)
        Assert.Equal(before + 1, CInt(Db.Scalar("SELECT COUNT(DISTINCT 編號) FROM 物料新群組")))
        ' The new group gets three language rows; the second level, left blank, is stored as NA in
        ' each.
        Assert.Equal(3, N("物料新群組", "編號 = @p0 AND 第二層 = 'NA'", code))
        ' The Indonesian row takes its first level from DC_1.
        Assert.Equal(1, N("物料新群組", "編號 = @p0 AND 第一層 = 'Lapisan satu' AND 語言 = 'Indonesian'", code))
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub()
                   ClickRow(F.新群組_dgv, 0, code)
                   F.DA_2.Text = "測試二層"
                   F.修改_bt.PerformClick()
               End Sub)
        Said("修改完成!!")
        Assert.Equal(1, N("物料新群組", "編號 = @p0 AND 第二層 = N'測試二層' AND 語言 = N'繁體中文'", code))
        ' In edit mode a click stamps the group on a rule; saving stores it.
        Ui.Run(Sub()
                   ' In edit mode with 編輯狀態_ch checked, clicking a rule stamps the selected new
                   ' group on it, and 存檔_新群_bt saves that as the rule's 新群組碼.
                   Ui.Raise(F.編輯模式_cb, "OnClick", EventArgs.Empty)
                   F.編輯狀態_ch.Checked = True
                   ClickRow(F.新群組_物料_dgv, "料號原則", "TR53A")
                   F.存檔_新群_bt.PerformClick()
               End Sub)
        Said("修改完成!!")
        Assert.Equal(1, N("物料編碼庫", "料號原則 = 'TR53A' AND 新群組碼 = @p0", code))
        ' A group with materials stays; an empty one is deleted with the admin code.
        Ui.Run(Sub()
                   F.編輯狀態_ch.Checked = False
                   Ui.Raise(F.一般模式_cb, "OnClick", EventArgs.Empty)
                   ' The group now assigned to TR53A is refused for deletion.
                   F.刪除_bt.PerformClick()
               End Sub)
        Said("該資料已經有指定資料不可刪除!!")
        ' A second, empty group is added and selected, and its number is returned so the delete
        ' can be checked.
        Dim empty = Ui.Run(Function()
                               F.刷新_bt.PerformClick()
                               F.新增_bt.PerformClick()
                               ClickRow(F.新群組_dgv, 0, F.新群組編號_tb.Text)
                               Return F.新群組編號_tb.Text
                           End Function)
        Admin("ADMIN_PASSWORD_PLACEHOLDER")
        Ui.Inputs.Enqueue("YES")
        Ui.Run(Sub() F.刪除_bt.PerformClick())
        Said("刪除完成!!")
        Assert.Equal(0, N("物料新群組", "編號 = @p0", empty))
    End Sub

    <Fact>
    Public Sub Quotation_flags_follow_the_spec_library()
        Open()
        AddHeader("HE03-T55", "長", "寬", "高")
        Material("TG55", "TR55A", "HE03-T55")
        PickGroup("TG55")
        AddPart("TR55A", "1", "2", "3")
        Ui.Run(Sub()
                   F.TabControl1.SelectedTab = F.報價用規格呈現控制_tp
                   ClickRow(F.物料群組_語言5_dgv, 0, "TG55", 1)
                   ClickRow(F.物料資訊4_dgv, 1, "TR55A")
                   F.設定_bt.PerformClick()
                   F.SAVE_bt.PerformClick()
               End Sub)
        Said("存檔完成!!")
        ' With a three-name header, the flags come out with S1 and S3 set and S4 and S8 cleared.
        ' Parts added without this step keep S8 set, as the part-number test shows.
        Assert.Equal(1, N("物料規格表", "料號原則 = 'TR55A' AND S1 = 1 AND S3 = 1 AND S4 = 0 AND S8 = 0"))
    End Sub

    <Fact>
    Public Sub Integrity_report_lists_parts_unknown_or_in_use()
        Open()
        AddHeader("HE03-T56", "長", "寬", "高")
        Material("TG56", "TR56A", "HE03-T56")
        AddRule("TG56", "TR56B", "無資訊品名")
        PickGroup("TG56")
        AddPart("TR56A", "1", "2", "3")
        ' Lines of other forms: one uses the part, the others name parts the material master lacks.
        Db.Query("INSERT INTO 請購單明細表 (請購單號, 料號) VALUES ('RQ56', 'TR56A-00'), ('RQ56', 'LOST56-RQ')")
        Db.Query("INSERT INTO 採購單明細表 (採購單號, 料號) VALUES ('PO56', 'LOST56-PO')")
        Db.Query("INSERT INTO 倉儲明細表 (資料流水號, 執行單號, 料號) VALUES ('WH000000000', 'WH56', 'LOST56-WH')")
        Db.Query("INSERT INTO 合約報價明細表 (合約號碼, 料號) VALUES ('CQ56', 'LOST56-CQ')")
        Db.Query("INSERT INTO 合約試算明細表 (合約編號, 料號) VALUES ('CT56', 'LOST56-CT')")
        Ui.Run(Sub()
                   F.TabControl1.SelectedTab = F.SYSTEM_tp
                   ' Pressing Reset on the SYSTEM tab fills the comparison grids checked below.
                   F.Reset_bt.PerformClick()
               End Sub)
        ' TR56B has no spec library and no parts, so it is listed in 比對2 and 比對3, while TR56A,
        ' which has both, is not in 比對2.
        Assert.Contains("TR56B", Listed(Function() F.比對2_dgv, 1))
        Assert.Contains("TR56B", Listed(Function() F.比對3_dgv, 1))
        Assert.DoesNotContain("TR56A", Listed(Function() F.比對2_dgv, 1))
        ' Each source table reports its unknown parts in its own grid, and the part column is 1 in
        ' 比對4, 0 in 比對6 to 比對9, and 5 in 料號使用_dgv.
        Assert.Contains("LOST56-CT", Listed(Function() F.比對4_dgv, 1))
        Assert.Contains("LOST56-RQ", Listed(Function() F.比對6_dgv, 0))
        Assert.Contains("LOST56-PO", Listed(Function() F.比對7_dgv, 0))
        Assert.Contains("LOST56-WH", Listed(Function() F.比對8_dgv, 0))
        Assert.Contains("LOST56-CQ", Listed(Function() F.比對9_dgv, 0))
        Assert.Contains("TR56A-00", Listed(Function() F.料號使用_dgv, 5))
    End Sub

    <Fact>
    Public Sub Search_by_keyword_and_find_in_the_grids()
        Open()
        AddHeader("HE03-T26", "品項", "寬", "高")
        Material("TG26", "TR26A", "HE03-T26")
        AddRule("TG26", "TR26B", "別的品名")
        PickGroup("TG26")
        AddPart("TR26A", "螺絲T26")
        AddPart("TR26A", "螺帽T26")
        AddPart("TR26A", "螺絲T26長")
        ' The keyword finds the rule through its parts' specs.
        Ui.Inputs.Enqueue("螺絲T26")
        Ui.Run(Sub() F.關鍵字查詢_bt.PerformClick())
        ' Only TR26A is listed, although TR26B is in the same group, because the keyword matches
        ' the spec of its parts.
        Assert.Equal({"TR26A"}, Listed(Function() F.物料編碼_dgv, "料號原則"))
        ' Picking the rule selects the first part with the text, 查詢 the next, then the end.
        Dim selected = Function() Ui.Run(Function() CStr(F.物料明細1_dgv.SelectedRows.Cast(Of DataGridViewRow).Single().Cells("料號").Value))
        Ui.Run(Sub() F.查詢_tb.Text = "螺絲T26")
        PickRule("TR26A")
        Assert.Equal("TR26A-00", selected())
        Ui.Run(Sub() F.查詢_bt.PerformClick())
        ' The next search skips TR26A-01, whose spec does not contain the text, and selects
        ' TR26A-02.
        Assert.Equal("TR26A-02", selected())
        Ui.Run(Sub() F.查詢_bt.PerformClick())
        Said("整個表都搜尋完了!!")
        Ui.Run(Sub()
                   SpecPanel()
                   F.關鍵字_tb.Text = "HE03-T26"
                   F.比對關鍵字_bt.PerformClick()
               End Sub)
        ' The header whose code matches the keyword becomes the first selected row of 規格表頭_dgv.
        Assert.Equal("HE03-T26", Ui.Run(Function() CStr(F.規格表頭_dgv.SelectedRows(0).Cells(0).Value)))
    End Sub

    ''' <summary>Classes added at each level, level 2 kept as a material group that
    ''' is renamed everywhere with it, and a picked class pushed to the material search.</summary>
    <Fact>
    Public Sub Class_picker_adds_renames_and_pushes_its_code()
        Open()
        ' Each lower level appends "1" to the code of the class above. If NextTop gives "4", the
        ' codes are "4", "41", "411" and "4111".
        Dim c1 = NextTop(), c2 = c1 & "1", c3 = c2 & "1", c4 = c3 & "1"
        OpenPicker()
        AddClass(1, "測試一階")
        AddClass(2, "測試二階", c1)
        AddClass(3, "測試三階", c2)
        AddClass(4, "測試四階", c3)
        Assert.Equal(1, N("物料舊分類", "編碼 = @p0 AND 層級 = '1' AND 項目 = N'測試一階'", c1))
        Assert.Equal(1, N("物料舊分類", "編碼 = @p0 AND 層級 = '4' AND 項目 = N'測試四階'", c4))
        ' A level-2 class also creates a material group coded with the class code, a hyphen and
        ' its name, with three language rows under the main item D、市購件 and a V00 row in 物料群組.
        Assert.Equal(3, N("物料群組轉語言", "群組碼 = @p0 AND 群組 = 群組碼 AND 主項 = N'D、市購件'", c2 & "-測試二階"))
        Assert.Equal(1, N("物料群組", "群組碼 = @p0 AND 版本 = 'V00'", c2 & "-測試二階"))
        ' a level-2 class renamed, and its material group with it
        Ui.Answers.Enqueue("Yes")
        Ui.Run(Sub()
                   ClickRow(Picker.群組2_dgv, "編碼", c2)
                   Picker.A2_tb.Text = "測試二階改"
                   Picker.存檔2_bt.PerformClick()
               End Sub)
        Assert.Equal(1, N("物料舊分類", "編碼 = @p0 AND 項目 = N'測試二階改'", c2))
        Assert.Equal(0, N("物料群組", "群組碼 = @p0", c2 & "-測試二階"))
        Assert.Equal(1, N("物料群組", "群組碼 = @p0", c2 & "-測試二階改"))
        Assert.Equal(3, N("物料群組轉語言", "群組碼 = @p0", c2 & "-測試二階改"))
        ' 存檔2 pressed 市購新增: the main item D、市購件 lists the renamed group
        Assert.Equal("D、市購件", Ui.Run(Function() F.主項目1_cb.Text))
        Assert.Contains(c2 & "-測試二階改", Listed(Function() F.物料群組_dgv, 0))
        Ui.Run(Sub()
                   ClickRow(Picker.群組2_dgv, "編碼", c2)
                   ' An empty name is refused, and the stored name stays unchanged.
                   Picker.A2_tb.Text = ""
                   Picker.存檔2_bt.PerformClick()
               End Sub)
        Said("沒有輸入修改內容!!")
        Assert.Equal(1, N("物料舊分類", "編碼 = @p0 AND 項目 = N'測試二階改'", c2))
        Ui.Run(Sub() Picker.Close())
        ' a class code typed as the rule shows the names of its levels
        Ui.Run(Sub() F.物料原則_tb.Text = c4)
        Assert.Equal({"測試一階", "測試二階改", "測試三階", "測試四階"}, Ui.Run(Function() {F.B1_tb.Text, F.B2_tb.Text, F.B3_tb.Text, F.B4_tb.Text}))
        ' a picked class pushed to the material search
        AddRule(c2 & "-測試二階改", c4, "市構件品名", 5)
        OpenPicker()
        Ui.Run(Sub()
                   ClickRow(Picker.群組1_dgv, "編碼", c1)
                   ClickRow(Picker.群組2_dgv, "編碼", c2)
                   ClickRow(Picker.群組3_dgv, "編碼", c3)
                   ' The rule grid is cleared first, so the assertion below sees only what the
                   ' level-4 click loads into it.
                   F.物料編碼_dgv.DataSource = Nothing
                   ClickRow(Picker.群組4_dgv, "編碼", c4)
               End Sub)
        Assert.Equal({c4}, Listed(Function() F.物料編碼_dgv, "料號原則"))
        Ui.Run(Sub() Picker.Close())
    End Sub

    ''' <summary>A level takes the codes 1-9 then A-Z; when full it adds nothing.</summary>
    <Fact>
    Public Sub Class_codes_run_from_1_to_Z_then_the_level_is_full()
        Open()
        ' A fresh level-1 code with "11" appended gives a level-3 code in a new branch. If NextTop
        ' gives "4", c3 is "411", and the two substrings are "4" and "41".
        Dim c3 = NextTop() & "11"
        OpenPicker()
        AddClass(1, "滿層一階")
        AddClass(2, "滿層二階", c3.Substring(0, 1))
        AddClass(3, "滿層三階", c3.Substring(0, 2))
        AddClass(4, "子1", c3)
        ' After the first child is added with c3 clicked, 34 more are added without a click. The
        ' selection made above stays, so all 35 go under c3.
        For i = 2 To 35
            AddClass(4, "子" & i)
        Next
        ' Substring(3) removes the three-character c3 prefix from each code, and the suffixes
        ' joined in order must equal Codes.
        Assert.Equal(Codes, String.Concat(Db.Query("SELECT 編碼 FROM 物料舊分類 WHERE 層級 = '4' AND 編碼 LIKE @p0 ORDER BY 編碼", c3 & "%").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Substring(3))))
        ' The 36th add is refused, and the level keeps 35 classes.
        AddClass(4, "太多")
        Said("第四層編碼已滿無法再新增!!")
        Assert.Equal(35, N("物料舊分類", "層級 = '4' AND 編碼 LIKE @p0", c3 & "%"))
        Ui.Run(Sub() Picker.Close())
    End Sub
End Class

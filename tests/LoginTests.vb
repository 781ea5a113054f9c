Imports System.IO
Imports System.Net
Imports System.Reflection.Emit

''' <summary>
''' LoginForm1, 個人帳號管理, 系統綁定電腦資訊 and the main form FH_ERP_SYS, driven through
''' the program's own start, buttons and dialogs against the SQL Server stand-in.
''' </summary>
Public Class LoginTests

#Region "helpers"
    ''' <summary>A user of these tests: name 測試+account, level 05, CC45 as given, other flags 0.</summary>
    Private Shared Sub 新使用者(帳號 As String, 密碼 As String, 卡號 As String, 密碼日期 As Date, cc45 As Boolean)
        Db.Query("DELETE FROM 使用者權限管理表 WHERE 帳號 = @p0", 帳號)
        Db.Query("INSERT INTO 使用者權限管理表 (姓名, 帳號, 密碼, 部門, 處別, 課別, 組別, 職稱, 密碼日期, 級別, ID卡號, CC45)
                  VALUES (@p0, @p1, @p2, N'01.管理部', N'00.NA', N'000.NA', N'0000.NA', N'職員', @p3, N'05', @p4, @p5)",
                 "測試" & 帳號, 帳號, 密碼, 密碼日期.ToString("yyyy/MM/dd"), 卡號, cc45)
    End Sub

    Private Shared Function 密碼時限() As Integer
        Return CInt(Db.Scalar("SELECT 密碼重設天數 FROM 系統預設值"))
    End Function

    ''' <summary>
    ''' A new start of the program: the old login window is closed, a new one is shown and its start checks
    ''' run; an unregistered computer is registered as the README says, unless the test queued its own answers.
    ''' Returns that window once it is idle or closed.
    ''' </summary>
    Private Shared Function 啟動(Optional 自動註冊 As Boolean = True) As LoginForm1
        Db.Start()
        If 自動註冊 Then
            Ui.Reset()
            回答密碼(Session.AdminCode)
            Ui.WhenShown(Of 系統綁定電腦資訊)(Sub(d)
                                           d.電腦註冊_tb.PerformClick()
                                           d.Close()
                                       End Sub)
        End If
        ' Lets the answer driver forget dialogs closed just before (it skips a form it saw while shown).
        Ui.Pump(150)
        Dim f = Ui.Run(Function()
                           If Ui.Forms.FH_ERP_SYS.Visible Then Ui.Forms.FH_ERP_SYS.登出()
                           Ui.Forms.LoginForm1 = Nothing
                           Ui.Forms.LoginForm1.Show()
                           Return Ui.Forms.LoginForm1
                       End Function)
        ' Watched from this thread: a check run on the UI thread would run inside the start's own modal loops.
        Dim idle As Func(Of Boolean) = Function() f.IsDisposed OrElse
            (Not f.計算分流.Enabled AndAlso Not f.Timer1.Enabled AndAlso f.資料庫版本號_lb.Text = "資料庫版本號 : " & 全域變數.資料庫版本 AndAlso
             Not Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Modal AndAlso x.Visible))
        Dim until = DateTime.Now.AddSeconds(20)
        Dim seen = 0
        Do While seen < 3
            Assert.True(DateTime.Now < until, "start did not finish")
            Threading.Thread.Sleep(100)
            Try
                seen = If(idle(), seen + 1, 0)
            Catch ex As InvalidOperationException
                seen = 0
            End Try
        Loop
        If 自動註冊 Then Ui.Reset()
        Return f
    End Function

    Private Shared Sub 應在主畫面()
        Assert.True(主畫面開啟(), "main form not shown: " & String.Join(" | ", Ui.Messages))
    End Sub

    Private Shared Sub 登入(f As LoginForm1, 帳號 As String, 密碼 As String)
        Ui.Run(Sub()
                   f.帳號_rtb.Text = 帳號
                   f.密碼_rtb.Text = 密碼
                   f.OK.PerformClick()
               End Sub)
    End Sub

    Private Shared Function 主畫面開啟() As Boolean
        Return Ui.Run(Function() Ui.Forms.FH_ERP_SYS.Visible)
    End Function

    ''' <summary>Puts back the computer registrations a test saved before changing them.</summary>
    Private Shared Sub 還原綁定(saved As DataTable)
        Db.Query("DELETE FROM 系統綁定電腦資訊")
        For Each r As DataRow In saved.Rows
            Db.Query("INSERT INTO 系統綁定電腦資訊 (MAC碼, 硬碟ID, 硬碟序列, 磁盘型態) VALUES (@p0, @p1, @p2, @p3)", r.ItemArray)
        Next
    End Sub

    ''' <summary>Queues the admin code (or another text) for the next 輸入密碼 prompt.</summary>
    Private Shared Sub 回答密碼(text As String)
        Ui.WhenShown(Of 輸入密碼)(Sub(d)
                                   d.密碼_tb.Text = text
                                   d.確定_bt.PerformClick()
                               End Sub)
    End Sub

    ''' <summary>A small program saved as an exe that writes "ran" into the marker file when started.</summary>
    Private Shared Function 更新程式(marker As String) As Byte()
        Dim dir = Path.Combine(Path.GetTempPath(), "p1-update-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New Reflection.AssemblyName("SYS-UPDATE"), AssemblyBuilderAccess.Save, dir)
        Dim tb = ab.DefineDynamicModule("SYS-UPDATE", "SYS-UPDATE.exe").DefineType("P")
        Dim m = tb.DefineMethod("Main", Reflection.MethodAttributes.Public Or Reflection.MethodAttributes.Static, GetType(Void), Type.EmptyTypes)
        Dim il = m.GetILGenerator()
        il.Emit(OpCodes.Ldstr, marker)
        il.Emit(OpCodes.Ldstr, "ran")
        il.Emit(OpCodes.Call, GetType(File).GetMethod("WriteAllText", {GetType(String), GetType(String)}))
        il.Emit(OpCodes.Ret)
        tb.CreateType()
        ab.SetEntryPoint(m, PEFileKinds.ConsoleApplication)
        ab.Save("SYS-UPDATE.exe")
        Return File.ReadAllBytes(Path.Combine(dir, "SYS-UPDATE.exe"))
    End Function

    ''' <summary>Serves the bytes as ERP/FENRADEX-ERP/SYS-UPDATE.exe on a free local port; returns the update URL.</summary>
    Private Shared Function 更新伺服器(exe As Byte(), ByRef server As HttpListener) As String
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim http As New HttpListener()
        http.Prefixes.Add("http://127.0.0.1:" & port & "/")
        http.Start()
        server = http
        Threading.Tasks.Task.Run(Sub()
                                     Do While http.IsListening
                                         Try
                                             Dim ctx = http.GetContext()
                                             If ctx.Request.Url.AbsolutePath = "/ERP/FENRADEX-ERP/SYS-UPDATE.exe" Then
                                                 ctx.Response.OutputStream.Write(exe, 0, exe.Length)
                                             Else
                                                 ctx.Response.StatusCode = 404
                                             End If
                                             ctx.Response.Close()
                                         Catch
                                             Exit Do
                                         End Try
                                     Loop
                                 End Sub)
        Return "http://127.0.0.1:" & port & "/ERP/FENRADEX-ERP/"
    End Function
#End Region

#Region "LoginForm1"
    ''' <summary>Account and password through OK; the code's messages for empty account, unknown account, wrong password.</summary>
    <Fact>
    Public Sub Login_with_account_and_password()
        Dim f = 啟動()
        登入(f, "", "admin")
        Assert.Equal("沒有輸入帳號!!", Ui.LastMessage())
        登入(f, "p1-nobody", "admin")
        Assert.Equal("帳號有誤，請重新輸入!!", Ui.LastMessage())
        登入(f, "admin", "wrong")
        Assert.Equal("密碼錯誤!!", Ui.LastMessage())
        Assert.False(主畫面開啟())
        登入(f, "admin", "admin")
        應在主畫面()
        Assert.False(Ui.Run(Function() f.Visible))
        Assert.Equal("2024082501", Ui.Run(Function() 全域變數.資料庫版本))
        Assert.Equal("系統管理員", Ui.Run(Function() 全域變數.gUserName))
        Assert.Equal("00", Ui.Run(Function() 全域變數.登入人級別))
        Assert.True(Ui.Run(Function() 全域變數.CC(45) AndAlso Not 全域變數.CC(63)))
        ' The start's server tests: a server that refuses the connection and one that takes it and never
        ' answers are not reachable, and the tests that follow still run, with no message.
        Dim closed As New Sockets.TcpListener(IPAddress.Loopback, 0), silent As New Sockets.TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        closed.Stop()
        silent.Start()
        Try
            Ui.Reset()
            For Each server In {closed, silent}
                Dim address = "127.0.0.1," & CType(server.LocalEndpoint, IPEndPoint).Port
                Assert.False(Ui.Run(Function() ConnectTest1(address, 1.5D)))
                Assert.False(Ui.Run(Function() ConnectTest2(address, 1D)))
            Next
            Threading.Thread.Sleep(500)
            Assert.True(Ui.Run(Function() ConnectTest1("127.0.0.1," & Db.Port, 1.5D) AndAlso ConnectTest2("127.0.0.1," & Db.Port, 1D)))
            Assert.Empty(Ui.Messages)
        Finally
            silent.Stop()
        End Try
    End Sub

    ''' <summary>A 10-digit card number in the account box fills account and password; 9 digits do nothing, an unknown card clears both.</summary>
    <Fact>
    Public Sub Card_login_10_digits_not_9()
        新使用者("p1card", "pw-card", "9100000002", Today, False)
        Dim f = 啟動()
        Ui.Run(Sub() f.帳號_rtb.Text = "910000000")
        Assert.Equal("910000000", Ui.Run(Function() f.帳號_rtb.Text))
        Assert.Equal("", Ui.Run(Function() f.密碼_rtb.Text))
        Ui.Run(Sub() f.帳號_rtb.Text = "9199999999")
        Assert.Equal("", Ui.Run(Function() f.帳號_rtb.Text))
        Ui.Run(Sub() f.帳號_rtb.Text = "9100000002")
        Assert.Equal("p1card", Ui.Run(Function() f.帳號_rtb.Text))
        Assert.Equal("pw-card", Ui.Run(Function() f.密碼_rtb.Text))
        Ui.Run(Sub() f.OK.PerformClick())
        應在主畫面()
        Assert.Equal("p1card", Ui.Run(Function() 全域變數.gUser帳號))
    End Sub

    ''' <summary>The hidden staff list behind the label and the logo opens only for the admin code; a row click logs in as that user.</summary>
    <Fact>
    Public Sub Admin_staff_list_and_login_by_row()
        新使用者("p1row", "pw-row", "9100000003", Today, False)
        Dim f = 啟動()
        回答密碼("not-the-code")
        Ui.Run(Sub() Ui.Raise(f.隱藏開關_lb, "OnClick", EventArgs.Empty))
        Assert.Equal(420, Ui.Run(Function() f.Width))
        Assert.Null(Ui.Run(Function() f.系統登入_dgv.DataSource))
        Ui.Pump(150)
        回答密碼(Session.AdminCode)
        Ui.Run(Sub() Ui.Raise(f.LogoPictureBox, "OnClick", EventArgs.Empty))
        Assert.Equal(671, Ui.Run(Function() f.Width))
        Dim row = Ui.Run(Function() f.系統登入_dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells("ID卡號").Value) = "9100000003").Index)
        Assert.Equal("測試p1row", Ui.Run(Function() CStr(f.系統登入_dgv.Item("姓名", row).Value)))
        Ui.Run(Sub() Ui.ClickCell(f.系統登入_dgv, row, "姓名"))
        應在主畫面()
        Assert.Equal("p1row", Ui.Run(Function() 全域變數.gUser帳號))
    End Sub

    ''' <summary>
    ''' 執行更新 downloads SYS-UPDATE.exe from the configured update URL, starts it and closes; a database
    ''' version other than the exe's forces the same at start; the next start deletes the downloaded file.
    ''' </summary>
    <Fact>
    Public Sub Update_download_and_start()
        Dim marker = Path.Combine(Path.GetTempPath(), "p1-update-ran-" & Guid.NewGuid().ToString("N"))
        Dim server As HttpListener = Nothing
        Dim url = 更新伺服器(更新程式(marker), server)
        Dim old = Ui.Run(Function() Global.FH_ERP_SYS.My.MySettings.Default.更新網址)
        Dim exe = Path.Combine(Application.StartupPath, "SYS-UPDATE.exe")
        Try
            Ui.Run(Sub() Global.FH_ERP_SYS.My.MySettings.Default("更新網址") = url)
            Dim f = 啟動()
            Ui.Run(Sub() f.執行更新_bt.PerformClick())
            Assert.True(Ui.Run(Function() f.IsDisposed))
            Assert.True(File.Exists(exe))
            Assert.True(Ui.WaitFor(Function() File.Exists(marker), 15000), "SYS-UPDATE.exe was not started")
            File.Delete(marker)
            ' The next start finds no SYS-UPDATE process running and deletes the downloaded file.
            f = 啟動()
            Assert.False(File.Exists(exe))
            Assert.False(Ui.Run(Function() f.IsDisposed))
            ' Database version differs from the exe's: the start itself downloads and runs the update.
            Db.Query("UPDATE 版本號管理 SET 系統認證版本號 = N'2099010101'")
            f = 啟動()
            Assert.True(Ui.Run(Function() f.IsDisposed))
            Assert.Equal("2099010101", Ui.Run(Function() 全域變數.資料庫版本))
            Assert.True(Ui.WaitFor(Function() File.Exists(marker), 15000), "SYS-UPDATE.exe was not started by the version check")
        Finally
            Db.Query("UPDATE 版本號管理 SET 系統認證版本號 = N'2024082501'")
            Ui.Run(Sub() Global.FH_ERP_SYS.My.MySettings.Default("更新網址") = old)
            server.Stop()
            File.Delete(marker)
            File.Delete(exe)
        End Try
    End Sub

    ''' <summary>The low-bandwidth box writes GASTYLE.txt ("W"/"B") and the next start reads it back.</summary>
    <Fact>
    Public Sub Low_bandwidth_written_and_read_at_next_start()
        Dim file1 = Path.Combine(Application.StartupPath, "GASTYLE.txt")
        Try
            Dim f = 啟動()
            Ui.Run(Sub() Ui.Raise(f.低網速模式_ch, "OnClick", EventArgs.Empty))
            Assert.Equal("W", File.ReadAllText(file1).Trim())
            Ui.Run(Sub() 全域變數.低網速模式 = False)
            f = 啟動()
            Assert.True(Ui.Run(Function() f.低網速模式_ch.Checked AndAlso 全域變數.低網速模式))
            Ui.Run(Sub() Ui.Raise(f.低網速模式_ch, "OnClick", EventArgs.Empty))
            Assert.Equal("B", File.ReadAllText(file1).Trim())
            f = 啟動()
            Assert.False(Ui.Run(Function() f.低網速模式_ch.Checked OrElse 全域變數.低網速模式))
        Finally
            File.Delete(file1)
            Ui.Run(Sub() 全域變數.低網速模式 = False)
        End Try
    End Sub

    ''' <summary>
    ''' An unregistered computer asks for the admin code; a wrong code ends the program, the
    ''' admin code opens 系統綁定電腦資訊, which reads this machine and registers it; the next start passes.
    ''' </summary>
    <Fact>
    Public Sub Register_this_computer_through_the_admin_code()
        Dim saved = Db.Query("SELECT MAC碼, 硬碟ID, 硬碟序列, 磁盘型態 FROM 系統綁定電腦資訊")
        Try
            Db.Query("DELETE FROM 系統綁定電腦資訊")
            Ui.Reset()
            回答密碼("not-the-code")
            Dim f = 啟動(自動註冊:=False)
            Assert.True(Ui.Run(Function() f.IsDisposed))
            Assert.Equal("該電腦尚未進行認證，無法使用系統!!", Ui.LastMessage())

            Ui.Reset()
            Dim shown As String() = Nothing
            回答密碼(Session.AdminCode)
            Ui.WhenShown(Of 系統綁定電腦資訊)(Sub(d)
                                           shown = {d.MAC碼_tb.Text, d.硬碟ID_tb.Text, d.硬碟序列_tb.Text, d.磁盘型態_tb.Text}
                                           d.電腦註冊_tb.PerformClick()
                                           d.Close()
                                       End Sub)
            f = 啟動(自動註冊:=False)
            Assert.False(Ui.Run(Function() f.IsDisposed))
            Assert.Equal({"新增完成"}, Ui.Messages.ToArray())
            Assert.NotEqual("", shown(1))
            Dim row = Db.Query("SELECT MAC碼, 硬碟ID, 硬碟序列, 磁盘型態 FROM 系統綁定電腦資訊").Rows.Cast(Of DataRow)().Single()
            Assert.Equal(shown, row.ItemArray.Select(Function(v) CStr(v)).ToArray())

            ' Registered: the next start asks nothing, and registering again is refused.
            Ui.Reset()
            f = 啟動(自動註冊:=False)
            Assert.Empty(Ui.Messages)
            登入(f, "admin", "admin")
            應在主畫面()
            Ui.WhenShown(Of 系統綁定電腦資訊)(Sub(d)
                                           d.電腦註冊_tb.PerformClick()
                                           d.Close()
                                       End Sub)
            Session.OpenMenu("系統綁定電腦資訊")
            Assert.Equal("該電腦以綁定過", Ui.LastMessage())
            Assert.Equal(1, Db.Query("SELECT * FROM 系統綁定電腦資訊").Rows.Count)
        Finally
            還原綁定(saved)
        End Try
    End Sub

    ''' <summary>Rule: with 登入綁定 ticked, OK checks the binding again; an unbound computer lets only z00001 in.</summary>
    <Fact>
    Public Sub Rule_binding_checked_at_OK_found_or_not_found_and_owner_bypass()
        新使用者("z00001", "pw-owner", "", Today, False)
        Dim saved = Db.Query("SELECT MAC碼, 硬碟ID, 硬碟序列, 磁盘型態 FROM 系統綁定電腦資訊")
        Dim f = 啟動()
        Try
            Ui.Run(Sub() f.登入綁定_ch.Checked = True)
            登入(f, "admin", "admin")
            應在主畫面()
            Db.Query("DELETE FROM 系統綁定電腦資訊")
            Ui.Run(Sub() Ui.Forms.FH_ERP_SYS.登出())
            登入(f, "z00001", "pw-owner")
            應在主畫面()
            Ui.Run(Sub() Ui.Forms.FH_ERP_SYS.登出())
            登入(f, "admin", "admin")
            Assert.Equal("該電腦沒有註冊，無法使用系統!!", Ui.LastMessage())
            Assert.False(主畫面開啟())
            Assert.True(Ui.Run(Function() f.IsDisposed))
        Finally
            還原綁定(saved)
            Db.Query("DELETE FROM 使用者權限管理表 WHERE 帳號 = N'z00001'")
            Ui.Run(Sub() If Not f.IsDisposed Then f.Close())
        End Try
    End Sub

    ''' <summary>
    ''' With CC45, a password as old as 密碼重設天數 has expired: the login stops with the code's message
    ''' and 個人帳號管理 opens; the new password saved there (dated today) then logs in.
    ''' </summary>
    <Fact>
    Public Sub Expired_password_forces_a_new_one()
        新使用者("p1exp", "pw-old", "", Today.AddDays(-密碼時限()), True)
        Dim f = 啟動()
        Dim seen As String() = Nothing
        Ui.WhenShown(Of 個人帳號管理)(Sub(d)
                                     seen = {d.帳號_rtb.Text, d.剩餘有效日_rtb.Text}
                                     d.密碼_rtb.Text = "pw-new"
                                     d.存檔_rbt.PerformClick()
                                 End Sub)
        登入(f, "p1exp", "pw-old")
        Assert.Equal({"密碼過期，請重新設定!!", "存檔完成!!"}, Ui.Messages.ToArray())
        Assert.False(主畫面開啟())
        Assert.Equal({"p1exp", "0"}, seen)
        Dim row = Db.Query("SELECT 密碼, 密碼日期 FROM 使用者權限管理表 WHERE 帳號 = N'p1exp'").Rows(0)
        Assert.Equal("pw-new", CStr(row(0)))
        Assert.Equal(Today.ToString("yyyy/MM/dd"), CStr(row(1)))
        登入(f, "p1exp", "pw-new")
        應在主畫面()
    End Sub

    ''' <summary>Rule: one day before the limit the login passes; without CC45 an old password never expires.</summary>
    <Fact>
    Public Sub Rule_expiry_boundary_day_and_CC45()
        新使用者("p1day", "pw-day", "", Today.AddDays(1 - 密碼時限()), True)
        新使用者("p1nocc", "pw-nocc", "", Today.AddDays(-密碼時限() - 400), False)
        Dim f = 啟動()
        登入(f, "p1day", "pw-day")
        應在主畫面()
        Ui.Run(Sub() Ui.Forms.FH_ERP_SYS.登出())
        登入(f, "p1nocc", "pw-nocc")
        應在主畫面()
        Assert.Empty(Ui.Messages)
    End Sub
#End Region

#Region "個人帳號管理"
    ''' <summary>個人帳號管理 from the menu shows the account and the days left (NA without CC45).</summary>
    <Fact>
    Public Sub Account_and_remaining_days()
        新使用者("p1view", "pw-view", "", Today.AddDays(-10), True)
        新使用者("p1na", "pw-na", "", Today.AddDays(-10), False)
        Dim seen As New List(Of String)
        For Each account In {"p1view", "p1na"}
            Dim f = 啟動()
            登入(f, account, "pw-" & account.Substring(2))
            Ui.WhenShown(Of 個人帳號管理)(Sub(d)
                                         seen.AddRange({d.姓名_rtb.Text, d.帳號_rtb.Text, d.上次修改日期_rtb.Text, d.剩餘有效日_rtb.Text})
                                         d.Close()
                                     End Sub)
            Session.OpenMenu("個人帳號管理")
        Next
        Dim day = Today.AddDays(-10).ToString("yyyy/MM/dd")
        Assert.Equal({"測試p1view", "p1view", day, CStr(密碼時限() - 10), "測試p1na", "p1na", day, "NA"}, seen.ToArray())
    End Sub

    ''' <summary>Saving refuses missing data and the previous password, then saves the new one dated today.</summary>
    <Fact>
    Public Sub Change_password_previous_refused()
        新使用者("p1pw", "pw-1", "", Today.AddDays(-30), True)
        Dim f = 啟動()
        登入(f, "p1pw", "pw-1")
        Ui.Reset()
        Dim stillOpen As New List(Of Boolean)
        Ui.WhenShown(Of 個人帳號管理)(Sub(d)
                                     d.存檔_rbt.PerformClick()
                                     stillOpen.Add(d.Visible)
                                     d.密碼_rtb.Text = ""
                                     d.存檔_rbt.PerformClick()
                                     stillOpen.Add(d.Visible)
                                     d.密碼_rtb.Text = "pw-2"
                                     d.存檔_rbt.PerformClick()
                                     stillOpen.Add(d.Visible)
                                 End Sub)
        Session.OpenMenu("個人帳號管理")
        Assert.True(Ui.WaitFor(Function() stillOpen.Count = 3))
        Assert.Equal({"密碼不可以跟上一次依樣!!", "資料有缺，請重新確認!!", "存檔完成!!"}, Ui.Messages.ToArray())
        Assert.Equal({True, True, False}, stillOpen.ToArray())
        Dim row = Db.Query("SELECT 密碼, 密碼日期 FROM 使用者權限管理表 WHERE 帳號 = N'p1pw'").Rows(0)
        Assert.Equal({"pw-2", Today.ToString("yyyy/MM/dd")}, {CStr(row(0)), CStr(row(1))})
        Ui.Run(Sub() Ui.Forms.FH_ERP_SYS.登出())
        登入(f, "p1pw", "pw-1")
        Assert.Equal("密碼錯誤!!", Ui.LastMessage())
        登入(f, "p1pw", "pw-2")
        應在主畫面()
    End Sub
#End Region

#Region "FH_ERP_SYS"
    ''' <summary>The menu opens every form: MDI children named after their class, dialogs modal; none throws.</summary>
    <Fact>
    Public Sub Main_menu_opens_every_form()
        ' 專案項目BOM表 and 請購單申請 open on the first material group of 建築 (groups are made in 物料資料庫).
        If CInt(Db.Scalar("SELECT COUNT(*) FROM 物料群組轉語言 WHERE 群組碼 = 'P1G'")) = 0 Then
            Db.Query("INSERT INTO 物料群組 (群組碼, 版本) VALUES ('P1G', '1')")
            Db.Query("INSERT INTO 物料群組轉語言 (群組碼, 語言, 主項, 群組) VALUES ('P1G', N'繁體中文', N'建築', N'P1選單群組')")
        End If
        Session.LoginAsAdmin()
        Dim names = Ui.Run(Function() Session.MenuItems().Select(Function(i) i.Name.Replace("_tsm", "")).ToList())
        Dim dialogs = {"供應商類別管理", "供應商管理銀行修改審核", "個人帳號管理", "系統執行檔版本管理", "系統綁定電腦資訊"}
        Assert.Equal(22, names.Count)
        For Each name In names
            Ui.Reset()
            Session.OpenMenu(name)
            If dialogs.Contains(name) Then
                Assert.Contains("closed " & name, Ui.Messages)
            Else
                Assert.Equal(name, Ui.Run(Function() Ui.Forms.FH_ERP_SYS.ActiveMdiChild?.Name))
                Assert.Equal(name, Ui.Run(Function() 全域變數.舊群組開啟位置))
            End If
            Ui.Run(Sub()
                       For Each c In Ui.Forms.FH_ERP_SYS.MdiChildren : c.Close() : Next
                   End Sub)
        Next
    End Sub

    ''' <summary>Timer1 logs out when nothing resets timeNow: children close, the login returns, and a second login works.</summary>
    <Fact>
    Public Sub Main_idle_logout_and_login_again()
        Session.LoginAsAdmin()
        Session.OpenMenu("倉儲分區控制表")
        Ui.Run(Sub() 全域變數.timeNow = FH_ERP_SYS.閒置登出秒數 - 3)
        ' A mouse move on a child resets the count.
        Ui.Run(Sub() Ui.Raise(Ui.Forms.FH_ERP_SYS.ActiveMdiChild, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)))
        Ui.Pump(1200)
        應在主畫面()
        Assert.InRange(Ui.Run(Function() 全域變數.timeNow), 0, 2)
        Ui.Run(Sub() 全域變數.timeNow = FH_ERP_SYS.閒置登出秒數 - 1)
        Assert.True(Ui.WaitFor(Function() Not Ui.Forms.FH_ERP_SYS.Visible, 5000))
        Assert.True(Ui.Run(Function() Ui.Forms.LoginForm1.Visible AndAlso Ui.Forms.FH_ERP_SYS.MdiChildren.Length = 0))
        Session.Login("admin", "admin")
        應在主畫面()
    End Sub

    ''' <summary>字體_NUD gives the grid font of a child opened after it; the children's progress steps fit the bar's 0..10000.</summary>
    <Fact>
    Public Sub Main_font_size_and_progress_bar()
        Session.LoginAsAdmin()
        Try
            Ui.Run(Sub() Ui.Forms.FH_ERP_SYS.字體_NUD.Value = 12.5D)
            Session.OpenMenu("請購單核准")
            Assert.Equal(12.5F, Ui.Run(Function() Ui.Forms.請購單核准.未核准_dgv.RowsDefaultCellStyle.Font.Size))
            Ui.Run(Sub()
                       SQL_Module.資料數 = 3
                       SQL_Module.最終數 = 0
                       For i = 1 To 4 : SQL_Module.MyMod.進度條() : Next
                   End Sub)
            Assert.Equal(10000, Ui.Run(Function() Ui.Forms.FH_ERP_SYS.ToolStripProgressBar1.Value))
        Finally
            Ui.Run(Sub() Ui.Forms.FH_ERP_SYS.字體_NUD.Value = 9D)
        End Try
    End Sub
#End Region
End Class

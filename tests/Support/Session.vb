''' <summary>
''' Starts the program the way a user does: LoginForm1 probes the server, checks the version and
''' the computer binding (registering this computer through the admin code and 系統綁定電腦資訊 the
''' first time, as the program asks), then logs in through its OK button.
''' </summary>
Friend Module Session
    Public Const AdminCode As String = "<ADMIN_CODE>"

    ''' <summary>Shows LoginForm1 and waits until its start-up checks have run.</summary>
    Public Sub OpenLogin()
        Db.Start()
        Ui.Reset()
        Ui.WhenShown(Of 輸入密碼)(Sub(f)
                                   f.密碼_tb.Text = AdminCode
                                   f.確定_bt.PerformClick()
                               End Sub)
        Ui.WhenShown(Of 系統綁定電腦資訊)(Sub(f)
                                       f.電腦註冊_tb.PerformClick()
                                       f.Close()
                                   End Sub)
        Ui.Run(Sub()
                   If Ui.Forms.FH_ERP_SYS.Visible Then Ui.Forms.FH_ERP_SYS.登出()
                   Ui.Forms.LoginForm1.Show()
               End Sub)
        If Not Ui.WaitFor(Function() Ui.Forms.LoginForm1.資料庫版本號_lb.Text.EndsWith(全域變數.版本) AndAlso Not Ui.Forms.LoginForm1.Timer1.Enabled, 20000) Then
            Throw New Exception("LoginForm1 did not finish its start-up checks: " & String.Join(" | ", Ui.Messages))
        End If
        Ui.Reset()
    End Sub

    ''' <summary>Types account and password into LoginForm1 and presses OK.</summary>
    Public Sub Login(account As String, password As String)
        Ui.Run(Sub()
                   Ui.Forms.LoginForm1.帳號_rtb.Text = account
                   Ui.Forms.LoginForm1.密碼_rtb.Text = password
                   Ui.Forms.LoginForm1.OK.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Opens the program and logs in as the seeded administrator; the main form is then shown.</summary>
    Public Sub LoginAsAdmin()
        OpenLogin()
        Login("admin", "admin")
        If Not Ui.Run(Function() Ui.Forms.FH_ERP_SYS.Visible) Then
            Throw New Exception("the main form did not open: " & String.Join(" | ", Ui.Messages))
        End If
    End Sub
    ''' <summary>The main menu's items that open forms (on the UI thread). Mono's Items.Find does not search the
    ''' drop-downs, so they are walked.</summary>
    Public Function MenuItems() As IEnumerable(Of ToolStripMenuItem)
        Return Ui.Forms.FH_ERP_SYS.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().
            SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)())
    End Function

    ''' <summary>The menu item that opens the named form (on the UI thread).</summary>
    Public Function MenuItem(formName As String) As ToolStripMenuItem
        Return MenuItems().Single(Function(m) m.Name = formName & "_tsm")
    End Function

    ''' <summary>Clicks the main form's menu item that opens the named form (e.g. "物料資料庫").</summary>
    Public Sub OpenMenu(formName As String)
        Ui.Run(Sub() MenuItem(formName).PerformClick())
        Ui.Pump(300)
    End Sub
End Module

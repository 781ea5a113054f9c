Imports System.Management
Imports System.IO

''' <summary>
''' Login form for the program. When it is shown, a one-shot timer picks a server and reads the
''' required version. Timer1 then waits for any running SYS-UPDATE process before the version and
''' machine-binding checks run. After that, the OK button checks the account, password age and
''' password, and then opens FH_ERP_SYS.
''' </summary>
Public Class LoginForm1
    ''' <summary>
    ''' These are filled by MAC碼與硬碟資料 and copied into PA1–PA4 before each SQL_電腦綁定 call. They stay
    ''' Nothing until that method has run.
    ''' </summary>
    Dim MACKK, diskId, diskSerialNumber, diskModel As String
    ''' <summary>
    ''' The startup folder is captured when the form is built. It locates GASTYLE.txt and the
    ''' startup-folder copy of SYS-UPDATE.exe.
    ''' </summary>
    Dim Str As String = Application.StartupPath
    ''' <summary>
    ''' FFGG holds the days since the password was last set, and GGHH the days left before it
    ''' expires.
    ''' </summary>
    Dim FFGG, GGHH As Integer
    ''' <summary>
    ''' IP比對 sets this to False when the first server answers and True when only the test server
    ''' answers. It is left unchanged when neither answers.
    ''' </summary>
    Dim 內網不通 As Boolean
    Dim FTPIP As String
    ''' <summary>
    ''' Unbinding the grid first stops a reload from keeping the old columns. The column settings
    ''' below assume the result has at least four columns, and column 2 is hidden.
    ''' </summary>
    Private Sub Set_清單2()
        Dim ds2 As New DataSet '新增暫時數據集ds
        Me.系統登入_dgv.DataSource = Nothing '清除之前的資料快取
        ds2.Clear()
        'IP改手動-20210616----------------------------------------------------------------------------------
        Me.系統登入_dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        Me.系統登入_dgv.ColumnHeadersHeight = 25
        Me.系統登入_dgv.AllowUserToAddRows = False

        ' This must come before Fill, which depends on what it sets up. The columns can only be
        ' sized after DataSource is assigned, because they exist only from then on.
        Call SQL_系統使用者卡號讀取()
        da.Fill(ds2)

        Me.系統登入_dgv.DataSource = ds2.Tables(0) 'dts冒號後面表示資料表1
        conn.Close()
        Me.系統登入_dgv.Columns(0).FillWeight = 120
        Me.系統登入_dgv.Columns(1).FillWeight = 30
        Me.系統登入_dgv.Columns(2).Visible = False
        Me.系統登入_dgv.Columns(3).FillWeight = 50

    End Sub
    ''' <summary>
    ''' Load only raises the 首次開啟 flag. The startup work happens in Shown, so the form is already on
    ''' screen while servers are probed.
    ''' </summary>
    Private Sub LoginForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        首次開啟 = True
    End Sub
    Private Sub LoginForm1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' 420×289 is the compact layout, and 671×289 is the wider one that shows the grid.
        ' Centering example: on a 1920-wide screen, Left = (1920 − 420) / 2 = 750.
        Me.Size = New System.Drawing.Size(420, 289)
        Dim screenBounds = Screen.PrimaryScreen.Bounds
        Me.Left = (screenBounds.Width - Me.Width) / 2
        Me.Top = (screenBounds.Height - Me.Height) / 2
        系統登入_dgv.RowsDefaultCellStyle.Font = New Font("微軟正黑體", 7.6)
        計算分流.Enabled = True

        '開機設定-低網速--------------------------------------------------
        If IO.File.Exists(Str + "\GASTYLE.txt") = True Then
            ' The whole file is read with the system default encoding, but only its first
            ' character counts. "B" turns the mode off and "W" turns it on. Any other text leaves
            ' both the checkbox and 低網速模式 as they were, and a missing file only unchecks the box.
            Dim objReader As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(Str + "\GASTYLE.txt", System.Text.Encoding.Default)
            Dim sLine As String = ""
            Dim values As String = ""
            Do
                sLine = objReader.ReadLine()
                If Not sLine Is Nothing Then
                    values = values + sLine + Chr(13) + Chr(10)
                End If
            Loop Until sLine Is Nothing
            objReader.Close()

            If Microsoft.VisualBasic.Left(values, 1) = "B" Then
                低網速模式_ch.Checked = False
                低網速模式 = False
            ElseIf Microsoft.VisualBasic.Left(values, 1) = "W" Then
                低網速模式_ch.Checked = True
                低網速模式 = True
            End If
        Else
            低網速模式_ch.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' The timer disables itself at once, so this body runs only once. IP比對 must build the
    ''' connection strings before the version query can run. Timer1 then starts polling for the
    ''' updater.
    ''' </summary>
    Private Sub 計算分流_Tick(sender As Object, e As EventArgs) Handles 計算分流.Tick
        計算分流.Enabled = False
        Call IP比對()
        Call SQL_系統版本號驗證()
        ' The same version column feeds both variables. If no row comes back, their earlier values
        ' are kept.
        If dr.Read Then
            資料庫版本 = dr("系統認證版本號")
            版本號 = dr("系統認證版本號")
        End If
        conn.Close()
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Both label prefixes end in "版本號 : ", so the last ten characters compare just the version
    ''' tails. For example, "2.3.15" gives "號 : 2.3.15" on both labels, so equal versions match.
    ''' Versions longer than ten characters are compared only on their last ten.
    ''' </summary>
    Private Sub 後續動作()
        執行檔版本號_lb.Text = "執行檔版本號 : " + 版本
        資料庫版本號_lb.Text = "資料庫版本號 : " + 資料庫版本
        If Microsoft.VisualBasic.Right(執行檔版本號_lb.Text, 10) <> Microsoft.VisualBasic.Right(資料庫版本號_lb.Text, 10) Then
            ' 登入 runs first because it sets Target, which the download in 自動更新2 builds its address
            ' from.
            Call 登入()
            Call 自動更新2()
        Else
            Call 登入()
        End If


        ' The machine-binding check runs after the update check. If nothing matches, 輸入密碼 is
        ' shown. The right code opens 系統綁定電腦資訊 and re-queries; otherwise the form closes.
        Call MAC碼與硬碟資料()
        PA1 = MACKK
        PA2 = diskId
        PA3 = diskSerialNumber
        PA4 = diskModel
        Call SQL_電腦綁定()
        If dr.Read Then

        Else
            輸入密碼.ShowDialog()
            If PA = "<ADMIN_CODE>" Then
                系統綁定電腦資訊.ShowDialog()
                Call SQL_電腦綁定()
                If dr.Read Then

                Else
                    MsgBox("該電腦尚未進行認證，無法使用系統!!")
                    Me.Close()
                End If
            Else
                MsgBox("該電腦尚未進行認證，無法使用系統!!")
                Me.Close()
            End If

        End If

    End Sub
    ''' <summary>
    ''' MACKK ends up as the MAC of the last IP-enabled adapter, because the loop never exits early.
    ''' With no such adapter it stays Nothing. The disk values come only from the first drive WMI
    ''' returns, and diskId holds its size.
    ''' </summary>
    Private Sub MAC碼與硬碟資料()
        Dim search As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
        Dim search1 As ManagementObjectSearcher
        Dim info As ManagementObject
        For Each info In search.Get()
            If info("IPEnabled") Then MACKK = info("MACAddress")
        Next

        search1 = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        For Each diskInfo As ManagementObject In search1.Get()
            diskId = diskInfo("size")
            diskSerialNumber = diskInfo("serialnumber")
            diskModel = diskInfo("Model")
            Exit For
        Next

    End Sub
    Private Sub IP比對()

        ' The main server is tried first, then the test server. If both fail, only a message is
        ' shown, and 連線字串 still runs with whichever radio button is currently checked.
        If ConnectTest1(My.Settings.公司伺服器, 1.5D) = True Then
            公司線路_rb.Checked = True
            測試線路_rb.Checked = False
            內網不通 = False
        Else
            If ConnectTest2(My.Settings.測試伺服器, 1D) = True Then
                公司線路_rb.Checked = False
                測試線路_rb.Checked = True
                內網不通 = True
            Else
                MsgBox("無法連線到任何伺服器，請聯繫系館管理員!!")
            End If
        End If

        Call 連線字串()
    End Sub
    ''' <summary>
    ''' The checked radio button chooses 登入人IP and g_conn_type before both connection strings are
    ''' built, so the order of these steps matters.
    ''' </summary>
    Private Sub 連線字串()
        If 公司線路_rb.Checked = True Then
            登入人IP = My.Settings.公司伺服器
            g_conn_type = "公司伺服器"
            PA = "公司"
        Else
            登入人IP = My.Settings.測試伺服器
            g_conn_type = "測試伺服器"
            PA = "測試"
        End If
        Call SQL_連線字串_主機()
        Call SQL_連線字串_正式_工程SQL()
    End Sub
    ''' <summary>
    ''' This polls while SYS-UPDATE.exe sits on the desktop or in the startup folder, waiting until
    ''' no process named SYS-UPDATE is running. It then stops itself, deletes only the
    ''' startup-folder copy, and runs 後續動作 once. With neither file present it goes straight on.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        Dim TOSND As Boolean = False
        Dim path = Application.StartupPath
        If IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & "\SYS-UPDATE.exe") = True Then
            Dim strAppName As String = "SYS-UPDATE"
            Dim vProcess() As System.Diagnostics.Process
            vProcess = Process.GetProcesses()
            For Each x As Process In vProcess
                ' ProcessName has no ".exe" extension, and Equals here is case-sensitive.
                If strAppName.Equals(x.ProcessName) Then
                    TOSND = True
                End If
            Next
            If TOSND = False Then

                Timer1.Enabled = False
                If File.Exists(Str + "\SYS-UPDATE.exe") = True Then
                    File.Delete(Str + "\SYS-UPDATE.exe")
                End If
                後續動作()
                Exit Sub

            End If

        ElseIf IO.File.Exists(path + "\SYS-UPDATE.exe") = True Then
            Dim strAppName As String = "SYS-UPDATE"
            Dim vProcess() As System.Diagnostics.Process
            vProcess = Process.GetProcesses()
            For Each x As Process In vProcess
                If strAppName.Equals(x.ProcessName) Then
                    TOSND = True
                End If
            Next
            If TOSND = False Then
                Timer1.Enabled = False
                If File.Exists(Str + "\SYS-UPDATE.exe") = True Then
                    File.Delete(Str + "\SYS-UPDATE.exe")
                End If
                後續動作()
                Exit Sub

            End If

        Else
            Timer1.Enabled = False
            後續動作()
            Exit Sub


        End If

    End Sub
    ''' <summary>
    ''' This re-reads the required version and takes Target from settings. Target must end with a
    ''' separator, because the updater's file name is appended directly to it.
    ''' </summary>
    Private Sub 登入()
        Call SQL_系統版本號驗證()
        If dr.Read Then
            資料庫版本 = dr("系統認證版本號")
            版本號 = dr("系統認證版本號")
        End If
        conn.Close()
        Target = My.Settings.更新網址
    End Sub
    ''' <summary>
    ''' If NOTAUTO.txt exists, updating is skipped entirely. The two-argument DownloadFile does not
    ''' overwrite an existing file, which is why Timer1_Tick deletes the old copy first. A failed
    ''' download throws out of this method.
    ''' </summary>
    Private Sub 自動更新2()
        Dim AR = Application.StartupPath
        If IO.File.Exists(AR + "\NOTAUTO.txt") = True Then
            Exit Sub
        Else

            My.Computer.Network.DownloadFile(Target & "SYS-UPDATE.exe", AR + "\SYS-UPDATE.exe")
            Shell(AR + "\SYS-UPDATE.exe", AppWinStyle.NormalFocus)
            Me.Close()

        End If
    End Sub
    Private Sub 登入第一層()
        ' This uses the same ten-character version comparison as 後續動作.
        If Microsoft.VisualBasic.Right(執行檔版本號_lb.Text, 10) <> Microsoft.VisualBasic.Right(資料庫版本號_lb.Text, 10) Then
            Call 自動更新2()
            Call 登入程序()
        Else
            Call 登入程序()
        End If
    End Sub
    ''' <summary>
    ''' The three queries are all keyed by the account text and run in a fixed order: level, system
    ''' defaults, then the user row. The user row supplies the stored password that 登入第二層 compares
    ''' against.
    ''' </summary>
    Private Sub 登入程序()
        If 帳號_rtb.Text = "" Then
            MsgBox("沒有輸入帳號!!")
        Else
            If 帳號_rtb.Text <> "" Then
                Call SQL_使用者級別宣告()
                If dr.Read Then
                    登入人級別 = dr("級別").ToString
                End If
                Call SQL_系統預設值()
                If dr.Read Then
                    密碼時限 = dr("密碼重設天數")
                    行政採購簽核級別基數 = dr("行政採購二級")
                    建築採購簽核級別基數 = dr("建築採購二級")
                    比例1 = dr("比例1")
                    比例2 = dr("比例2")
                    比例3 = dr("比例3")
                    分母 = dr("圖片伺服器上限")
                    工程圖庫限制 = dr("圖片伺服器上限")

                End If
                Call SQL_使用者權限宣告()
                If dr.Read Then


                    密碼驗證_tb.Text = dr("密碼").ToString
                    密碼日期_tb.Text = dr("密碼日期").ToString
                    gUserName = dr("姓名").ToString
                    登入人部門 = dr("部門").ToString
                    登入人課別 = dr("課別").ToString
                    登入人組別 = dr("組別").ToString
                    gUser帳號 = 帳號_rtb.Text
                    For i = 1 To SQL_Module.權限數量
                        ' For i = 1 this reads zero-based column 8, so the values start at the
                        ' ninth column.
                        CC(i) = dr.Item((i) + 8 - 1)
                    Next i

                    ' DateDiff counts days from the stored password date to today. For example, a
                    ' password set 95 days ago with 密碼時限 = 90 gives GGHH = −5, so expiry is
                    ' reported.
                    FFGG = DateDiff("d", 密碼日期_tb.Text, Format(Today, "yyyy/MM/dd")) '計算更改密碼日期

                    ' The expiry check applies only when CC(45) is True. Otherwise the password
                    ' age is ignored.
                    If CC(45) = True Then

                        GGHH = 密碼時限 - FFGG
                        ' Reaching exactly zero days left already counts as expired.
                        If GGHH <= 0 Then

                            MsgBox("密碼過期，請重新設定!!")
                            個人帳號管理.ShowDialog()
                        Else

                            Call 登入第二層()
                        End If
                    Else

                        Call 登入第二層()
                    End If
                Else
                    MsgBox("帳號有誤，請重新輸入!!")

                End If
                dr.Close()
            End If
        End If
        conn.Close()
    End Sub

    Private Sub 登入第二層()
        ' If the stored password is empty and nothing was typed, the two match, and the empty
        ' check below rejects the login. On success this form is hidden rather than closed, Timer1
        ' is stopped, and FH_ERP_SYS opens.
        If 密碼_rtb.Text = 密碼驗證_tb.Text Then
            If 密碼驗證_tb.Text = "" Then
                MsgBox("沒有輸入密碼!!")
                Exit Sub
            Else
                Me.Hide()
                Timer1.Enabled = False
                FH_ERP_SYS.Show()
                密碼_rtb.Text = ""
                帳號_rtb.Text = ""
            End If
        ElseIf 密碼_rtb.Text <> 密碼驗證_tb.Text Then
            MsgBox("密碼錯誤!!")
        End If

    End Sub
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click

        ' Only when 登入綁定_ch is checked must this machine be registered. Account z00001, in either
        ' letter case, passes on an unregistered machine; any other account closes the form.
        If 登入綁定_ch.Checked = True Then
            PA1 = MACKK
            PA2 = diskId
            PA3 = diskSerialNumber
            PA4 = diskModel
            Call SQL_電腦綁定()
            If dr.Read Then

                conn.Close()
                Call 登入第一層()

            Else
                '-----------負責人密碼-----------------------------
                If 帳號_rtb.Text = "z00001" Or 帳號_rtb.Text = "Z00001" Then
                    conn.Close()
                    Call 登入第一層()

                Else
                    conn.Close()
                    MsgBox("該電腦沒有註冊，無法使用系統!!")
                    Me.Close()
                End If
            End If
        Else

            conn.Close()
            Call 登入第一層()
        End If

    End Sub
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click

        Me.Close()
    End Sub
    Private Sub 系統登入_dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles 系統登入_dgv.CellClick

        ' Row index −1 is the header row, so a header click does nothing.
        If e.RowIndex = -1 Then
            Exit Sub
        Else
            帳號_rtb.Text = 系統登入_dgv.Item("ID卡號", e.RowIndex).Value.ToString

            ' This copies the row's ID卡號 into the account box and submits it as if OK were
            ' pressed.
            Me.OK.PerformClick()
        End If

    End Sub
    Private Sub UsernameTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles 帳號_rtb.KeyPress
        ' Pressing Enter in either box submits the form.
        If e.KeyChar = ChrW(Keys.Enter) Then

            Me.OK.PerformClick()
        End If

    End Sub
    Private Sub PasswordTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles 密碼_rtb.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.OK.PerformClick()
        End If
    End Sub
    Private Sub UsernameTextBox_TextChanged(sender As Object, e As EventArgs) Handles 帳號_rtb.TextChanged
        ' A 10-digit numeric entry is treated as a card swipe. Writing the found account, or "",
        ' back into the box raises this event again. That second call stops because the new text
        ' is not a 10-digit number.
        If IsNumeric(帳號_rtb.Text) = True Then
            If 帳號_rtb.Text.Length = 10 Then
                Call SQL_刷卡登入()
                If dr.Read Then
                    帳號_rtb.Text = dr("帳號").ToString
                    密碼_rtb.Text = dr("密碼").ToString
                    conn.Close()
                Else
                    帳號_rtb.Text = ""
                    密碼_rtb.Text = ""
                    conn.Close()
                End If
            Else
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' After 輸入密碼, this handler and LogoPictureBox_Click apply the same layout choice.
    ''' </summary>
    Private Sub 隱藏開關_lb_Click(sender As Object, e As EventArgs) Handles 隱藏開關_lb.Click
        輸入密碼.ShowDialog()
        If PA = "<ADMIN_CODE>" Then

            Me.Size = New System.Drawing.Size(671, 289)
            Dim screenBounds = Screen.PrimaryScreen.Bounds
            Me.Left = (screenBounds.Width - Me.Width) / 2
            Me.Top = (screenBounds.Height - Me.Height) / 2
            Call Set_清單2()
        Else
            Me.Size = New System.Drawing.Size(420, 289)
            Dim screenBounds = Screen.PrimaryScreen.Bounds
            Me.Left = (screenBounds.Width - Me.Width) / 2
            Me.Top = (screenBounds.Height - Me.Height) / 2
        End If


    End Sub
    Private Sub 執行更新_bt_Click(sender As Object, e As EventArgs) Handles 執行更新_bt.Click

        Call 自動更新2()

    End Sub
    Private Sub LogoPictureBox_Click(sender As Object, e As EventArgs) Handles LogoPictureBox.Click
        輸入密碼.ShowDialog()
        If PA = "<ADMIN_CODE>" Then

            Me.Size = New System.Drawing.Size(671, 289)
            Dim screenBounds = Screen.PrimaryScreen.Bounds
            Me.Left = (screenBounds.Width - Me.Width) / 2
            Me.Top = (screenBounds.Height - Me.Height) / 2
            Call Set_清單2()
        Else
            Me.Size = New System.Drawing.Size(420, 289)
            Dim screenBounds = Screen.PrimaryScreen.Bounds
            Me.Left = (screenBounds.Width - Me.Width) / 2
            Me.Top = (screenBounds.Height - Me.Height) / 2
        End If

    End Sub
    ''' <summary>
    ''' The flag changes first. The file is then deleted and recreated holding one letter, "W" or
    ''' "B", which the Shown handler reads on the next start. Write errors are swallowed, so the
    ''' setting may last only for this session.
    ''' </summary>
    Private Sub 低網速模式_ch_Click(sender As Object, e As EventArgs) Handles 低網速模式_ch.Click
        If 低網速模式_ch.Checked = True Then

            低網速模式 = True
            Dim FILE_NAME As String
            Dim Str = Application.StartupPath
            If IO.File.Exists(Str & "\GASTYLE.txt") = True Then
                IO.File.Delete(Str & "\GASTYLE.txt")
            End If

            '開機設定-低網速-------------------
            FILE_NAME = Str & "\GASTYLE.txt"

            Try
                Using fs As New System.IO.FileStream(FILE_NAME, System.IO.FileMode.Append)
                    Using sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Default)
                        Dim outText As String = "W"
                        sw.WriteLine(outText)
                        sw.Flush()
                    End Using
                End Using

            Catch ex As Exception
            End Try

        Else

            低網速模式 = False
            Dim FILE_NAME As String
            Dim Str = Application.StartupPath
            If IO.File.Exists(Str & "\GASTYLE.txt") = True Then
                IO.File.Delete(Str & "\GASTYLE.txt")
            End If

            '開機設定-低網速-------------------
            FILE_NAME = Str & "\GASTYLE.txt"

            Try
                Using fs As New System.IO.FileStream(FILE_NAME, System.IO.FileMode.Append)
                    Using sw As New System.IO.StreamWriter(fs, System.Text.Encoding.Default)
                        Dim outText As String = "B"
                        sw.WriteLine(outText)
                        sw.Flush()
                    End Using
                End Using

            Catch ex As Exception
            End Try


        End If

    End Sub
End Class

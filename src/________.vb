' Reads this machine's network MAC address and its first disk's size, serial number and model
' through WMI, then lets the user register that hardware in the 系統綁定電腦資訊 table. The Shown event
' clicks the read button, so the fields are filled before registering. Registration looks for a
' matching disk record and inserts one only if none is found. Mouse and key activity reset the
' shared idle counter and restart the main form's timer.
Imports System.Management

Public Class 系統綁定電腦資訊
    Private Sub 系統綁定電腦資訊_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub 系統綁定電腦資訊_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        取得本地電腦訊息_bt.PerformClick()
    End Sub
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        '閒置時間登出功能
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        ' Turning the timer off and back on restarts its interval countdown.
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        '閒置時間登出功能
        timeNow = 0
        FH_ERP_SYS.Timer1.Enabled = False
        FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 取得本地電腦訊息_bt_Click(sender As Object, e As EventArgs) Handles 取得本地電腦訊息_bt.Click

        ' 取得MAC位址
        Dim query1 As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
        ' Each IP-enabled adapter overwrites the text box, so the last one enumerated wins.
        For Each mo As ManagementObject In query1.Get()
            If mo("IPEnabled") Then
                MAC碼_tb.Text = mo("MACAddress")
            End If
        Next

        ' 取得硬碟號碼與序列號
        Dim query As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim size As String, serialNum As String, model As String

        For Each searchObj As ManagementObject In query.Get()
            size = searchObj("size")                '大小
            serialNum = searchObj("serialnumber")   '序列号
            model = searchObj("Model")
            硬碟ID_tb.Text = size
            硬碟序列_tb.Text = serialNum
            磁盘型態_tb.Text = model
            ' Only the first disk returned is used.
            Exit For
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles 電腦註冊_tb.Click
        ConnOpen()
        ' The match uses the three disk fields, not the MAC; single quotes are doubled for the SQL
        ' literals.
        SQL1 = "SELECT MAC碼 FROM 系統綁定電腦資訊 
                WHERE  硬碟ID LIKE N'" & Replace(硬碟ID_tb.Text, "'", "''") & "' AND 硬碟序列 LIKE N'" & Replace(硬碟序列_tb.Text, "'", "''") & "' AND 磁盘型態 LIKE N'" & Replace(磁盘型態_tb.Text, "'", "''") & "'"
        CmdSet_For_dr()
        If dr.Read Then
            conn.Close()
            MsgBox("該電腦以綁定過")
        Else
            ConnOpen()
            SQL1 = "INSERT INTO 系統綁定電腦資訊 (MAC碼, 硬碟ID, 硬碟序列, 磁盘型態) VALUES (N'" & Replace(MAC碼_tb.Text, "'", "''") & "',N'" & Replace(硬碟ID_tb.Text, "'", "''") & "',N'" & Replace(硬碟序列_tb.Text, "'", "''") & "',N'" & Replace(磁盘型態_tb.Text, "'", "''") & "')"
            ' The reader helper is reused here to execute the insert.
            CmdSet_For_dr()
            conn.Close()
            MsgBox("新增完成")
        End If


    End Sub


End Class

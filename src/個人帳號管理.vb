''' <summary>
''' Lets the signed-in user view their account and change only the password. On Shown it reads the
''' user record, fills the boxes, keeps the loaded password in DDFF, locks every box but the
''' password box and works out the days left before the password expires. Saving rejects empty
''' fields and an unchanged password, sets DTP, then writes the change. Moving the mouse or pressing
''' a key resets the idle timer on FH_ERP_SYS.
''' </summary>
Public Class 個人帳號管理
    Dim FFGG%
    Dim DDFF$
#Region "            Sub/Function            "
    Private Sub Set_使用者資料()
        SQL_使用者資料()
        If dr.Read Then
            姓名_rtb.Text = dr.Item("姓名").ToString
            帳號_rtb.Text = dr.Item("帳號").ToString
            密碼_rtb.Text = dr.Item("密碼").ToString
            上次修改日期_rtb.Text = dr.Item("密碼日期").ToString
            ' Kept so that saving can refuse a new password equal to the old one.
            DDFF = dr.Item("密碼").ToString
        End If
        conn.Close()
        dr.Close()
    End Sub
    Private Sub Set_日期格式轉換()
        DTP = Format(Today(), "yyyy/MM/dd")
    End Sub
#End Region

#Region "           mouse_enter             "
    Private Sub 存檔_rbt_MouseEnter(sender As Object, e As EventArgs) Handles 存檔_rbt.MouseEnter
        ToolTip1.SetToolTip(存檔_rbt, "存檔")
    End Sub

#End Region

    Private Sub 個人帳號管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub 個人帳號管理_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Set_使用者資料()
        姓名_rtb.Enabled = False
        帳號_rtb.Enabled = False
        上次修改日期_rtb.Enabled = False
        剩餘有效日_rtb.Enabled = False

        ' Days since the last change; for example, 10 days with 密碼時限 = 90 shows 80.
        FFGG = DateDiff("d", 上次修改日期_rtb.Text, Format(Today(), "yyyy/MM/dd"))
        ' When CC(45) is False, no expiry is shown.
        If CC(45) = False Then
            剩餘有效日_rtb.Text = "NA"
        Else
            剩餘有效日_rtb.Text = 密碼時限 - FFGG
        End If
        ActiveControl = 密碼_rtb
    End Sub

#Region "              登入閒置控制            "
    Private Sub 登入閒置控制_MouseMove(sender As Object, e As EventArgs) Handles Me.MouseMove
        timeNow = 0
        ' Turning Timer1 off and on again restarts its interval.
        My.Forms.FH_ERP_SYS.Timer1.Enabled = False
        My.Forms.FH_ERP_SYS.Timer1.Enabled = True
    End Sub

    Private Sub 登入閒置控制_KeyPress(sender As Object, e As EventArgs) Handles Me.KeyPress
        timeNow = 0
        My.Forms.FH_ERP_SYS.Timer1.Enabled = False
        My.Forms.FH_ERP_SYS.Timer1.Enabled = True
    End Sub
#End Region

    Private Sub 存檔_rbt_Click(sender As Object, e As EventArgs) Handles 存檔_rbt.Click
        ActiveControl = 密碼_rtb

        If 姓名_rtb.Text = "" Or 帳號_rtb.Text = "" Or 密碼_rtb.Text = "" Then
            MsgBox("資料有缺，請重新確認!!")
            Exit Sub
        End If

        ' Exact text match, so changing only letter case counts as a new password.
        If DDFF = 密碼_rtb.Text Then
            MsgBox("密碼不可以跟上一次依樣!!")
            Exit Sub
        End If
        Set_日期格式轉換()
        SQL_使用者資料修改()
        conn.Close()
        MsgBox("存檔完成!!")

        Me.Close()
    End Sub

End Class

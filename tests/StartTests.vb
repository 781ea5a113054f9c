Public Class StartTests
    ''' <summary>
    ''' The start as the code has it: LoginForm1 probes the configured server, reads the version row,
    ''' registers this computer through the admin code, and the seeded administrator reaches the main form.
    ''' </summary>
    <Fact>
    Public Sub Admin_login_reaches_the_main_form()
        Session.LoginAsAdmin()
        Assert.Equal("2024082501", Ui.Run(Function() 全域變數.資料庫版本))
        Assert.Equal("系統管理員", Ui.Run(Function() 全域變數.gUserName))
        Assert.True(Ui.Run(Function() Ui.Forms.FH_ERP_SYS.IsMdiContainer))
    End Sub
End Class

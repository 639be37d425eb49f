Public Class LoginTests
    <Fact>
    Public Sub LogInOpensTheWelcomeWindowAndCountsTheLogin()
        OnUi(Sub()
                 Dim before As Integer = CInt(Query("select logntimes from cards where cardID='10001'"))
                 LogIn("10001", "gold0")
                 Assert.True(Forms.VIKImain.Visible)
                 Assert.False(Forms.Login.Visible)
                 Assert.Equal("用户名:李明", Forms.VIKImain.username.Text)
                 Assert.Equal("登陆次数:" & before, Forms.VIKImain.logntimes.Text)
                 Assert.Equal("黄金版", Forms.VIKImain.usergread.Text)
                 Assert.Equal(before + 1, CInt(Query("select logntimes from cards where cardID='10001'")))
             End Sub)
    End Sub

    <Fact>
    Public Sub EmptyFieldsAskForCardAndPassword()
        OnUi(Sub()
                 Assert.Equal("请输入卡号和密码", Answer(Sub() LogIn("", "")))
                 Assert.True(Forms.Login.Panel1.Visible)
                 Assert.False(Forms.VIKImain.Visible)
             End Sub)
    End Sub
End Class

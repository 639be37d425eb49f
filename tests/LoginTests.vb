''' <summary>
''' Drives the login window through the shared harness. Each test starts on the forms' thread with a
''' fresh login window, fills fields and presses buttons, then checks form state, the database
''' through Query, and any modal window through Answer. The tests rely on seeded cards 10001 and
''' 30001 in the shared database, and some tests change rows there. Remembered credentials live in
''' data.dat beside the program, so they outlast a form instance.
''' </summary>
Public Class LoginTests
    <Fact>
    Public Sub LogInOpensTheWelcomeWindowAndCountsTheLogin()
        OnUi(Sub()
                 ' Read before logging in because the welcome window shows the count as it was,
                 ' while the stored count goes up by one; with 5 stored, the label reads 5 and the
                 ' row then holds 6.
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
    Public Sub EmptyFieldsOrUnknownCardOrWrongPasswordKeepTheLoginWindow()
        OnUi(Sub()
                 ' Empty fields raise a message box, whose text Answer returns, whereas an unknown
                 ' card only changes the window title with no box.
                 Assert.Equal("请输入卡号和密码", Answer(Sub() LogIn("", "")))
                 LogIn("77777", "gold0")
                 Assert.Equal("没有相关的卡号", Forms.Login.Text)
                 ' Clearing the title makes the next assertion prove that a wrong password sets
                 ' the same title again, rather than passing on the leftover text.
                 Forms.Login.Text = ""
                 LogIn("10001", "wrong")
                 Assert.Equal("没有相关的卡号", Forms.Login.Text)
                 Assert.True(Forms.Login.Panel1.Visible)
                 Assert.False(Forms.VIKImain.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub FirstLoginCompletesTheCard()
        OnUi(Sub()
                 ' With the profile columns empty the card counts as a first login, so LogIn opens
                 ' the information form modally and waits on it.
                 Query("update cards set name=NULL, email=NULL, phone=NULL, qqno=NULL where cardID='30001'")
                 ' The callback fills the form and presses OK on the forms' thread while LogIn is
                 ' still blocked. Answer returns the form's title because it is not a message box.
                 Dim title As String = Answer(Sub() LogIn("30001", "new0"),
                                              Sub(form)
                                                  Dim details = DirectCast(form, information)
                                                  details.TextBox1.Text = "张伟"
                                                  details.TextBox2.Text = "zw@example.com"
                                                  details.TextBox3.Text = "13800000003"
                                                  details.TextBox4.Text = "300001"
                                                  details.OK.PerformClick()
                                              End Sub)
                 Assert.Equal("第一次登陆请完善信息", title)
                 Assert.Equal("用户名:张伟", Forms.VIKImain.username.Text)
                 Assert.Equal("300001", Query("select qqno from cards where cardID='30001'"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RememberedPasswordFillsTheNextStart()
        OnUi(Sub()
                 Forms.Login.chremberit.Checked = True
                 LogIn("10001", "gold0")
                 ' Dropping the default instances makes the next access to Forms build new
                 ' windows, as a restart would, so the fields can only come from the saved file.
                 Forms.VIKImain = Nothing : Forms.Login = Nothing
                 Forms.Login.Show()
                 Assert.Equal("10001", Forms.Login.UsernameTextBox.Text)
                 Assert.Equal("gold0", Forms.Login.PasswordTextBox.Text)
                 Assert.True(Forms.Login.chremberit.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub UncheckedOrDamagedFileLeavesTheFieldsEmpty()
        OnUi(Sub()
                 Dim file As String = IO.Path.Combine(lorvorio.My.MyProject.Application.Info.DirectoryPath, "data.dat")
                 Forms.Login.chremberit.Checked = False
                 LogIn("10001", "gold0")
                 Forms.VIKImain = Nothing : Forms.Login = Nothing
                 Forms.Login.Show()
                 Assert.Equal("", Forms.Login.UsernameTextBox.Text)
                 Forms.Login.chremberit.Checked = True
                 LogIn("10001", "gold0")
                 Dim bytes() As Byte = IO.File.ReadAllBytes(file)
                 ' Flipping one bit of the first byte damages the saved file; the new login window
                 ' must then start with empty fields.
                 bytes(0) = bytes(0) Xor CByte(1)
                 IO.File.WriteAllBytes(file, bytes)
                 Forms.VIKImain = Nothing : Forms.Login = Nothing
                 Forms.Login.Show()
                 Assert.Equal("", Forms.Login.UsernameTextBox.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ServerListComesFromServerDatAndTheChoiceIsUsed()
        OnUi(Sub()
                 ' The list holds only the address read from server.dat, and the connection string
                 ' follows the selected entry.
                 Assert.Equal({"127.0.0.1"}, Forms.Login.serverip.Items.Cast(Of String))
                 Assert.Contains("Data Source=127.0.0.1;", nettest.ConnStr)
                 ClickOn(Forms.Login.LinkLabel1)
                 Assert.True(Forms.Login.panserver.Visible)
                 Forms.Login.serverip.Items.Add("127.0.0.2")
                 ' Choosing the added second address changes the connection string, so the login
                 ' fails with a connection error in a message box and the welcome window stays
                 ' hidden.
                 Forms.Login.serverip.SelectedIndex = 1
                 Assert.Contains("Data Source=127.0.0.2;", nettest.ConnStr)
                 Assert.Contains("Unable to connect", Answer(Sub() LogIn("10001", "gold0")))
                 Assert.False(Forms.VIKImain.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub RegisteredCardLogsInAsTheFreeEdition()
        OnUi(Sub()
                 ' Removing the card first lets registration run again without hitting the
                 ' duplicate key.
                 Query("delete from cards where cardID='90001'")
                 ClickOn(Forms.Login.reguser)
                 Dim form As information = Forms.information
                 Assert.Equal("新用户注册", form.Text)
                 form.TextBox1.Text = "赵六"
                 form.TextBox5.Text = "90001"
                 form.TextBox6.Text = "reg0"
                 Assert.Equal("注册成功", Answer(Sub() form.OK.PerformClick()))
                 LogIn("90001", "reg0")
                 ' A newly registered card gets the free edition label.
                 Assert.Equal("免费版", Forms.VIKImain.usergread.Text)
                 Assert.Equal("用户名:赵六", Forms.VIKImain.username.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationRefusesAnEmptyOrTakenCard()
        OnUi(Sub()
                 ClickOn(Forms.Login.reguser)
                 Dim form As information = Forms.information
                 Assert.Equal("请输入卡号和密码", Answer(Sub() form.OK.PerformClick()))
                 form.TextBox5.Text = "10001"
                 form.TextBox6.Text = "other"
                 Assert.Contains("Duplicate", Answer(Sub() form.OK.PerformClick()))
                 ' The stored password is compared with a hash the server computes, proving the
                 ' failed registration left the existing card unchanged.
                 Assert.Equal(CStr(Query("select md5('gold0')")), Query("select cardpass from cards where cardID='10001'"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ComplaintIsStored()
        OnUi(Sub()
                 ' The ticks make the text unique on every run, so exactly one matching row means
                 ' this submission was stored.
                 Dim says As String = "太慢了 " & Date.Now.Ticks
                 ClickOn(Forms.Login.usersays)
                 Forms.information.TextBox1.Text = says
                 ' Only requires that some window opened after OK.
                 Assert.NotNull(Answer(Sub() Forms.information.OK.PerformClick()))
                 Assert.Equal(1L, Query("select count(*) from usersays where says=?", says))
             End Sub)
    End Sub

    <Fact>
    Public Sub PressOnTheBackgroundKeepsTheLoginWindow()
        OnUi(Sub()
                 Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                 ' OnMouseDown is protected, so it is reached through reflection; a left press on
                 ' the background must not hide the window.
                 Forms.Login.GetType.GetMethod("OnMouseDown", flags).Invoke(Forms.Login, {New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0)})
                 Assert.True(Forms.Login.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheLoginWindow()
        OnUi(Sub()
                 ' Kept in a local because reading Forms.Login after disposal would build a new
                 ' instance instead.
                 Dim login As Login = Forms.Login
                 login.Butcancel.PerformClick()
                 Assert.True(login.IsDisposed)
             End Sub)
    End Sub
End Class

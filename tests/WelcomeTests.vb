''' <summary>
''' Covers the welcome window after a gold card logs in. Voice commands go through Say and take
''' effect before it returns, so the assertions follow directly. Picture changes are checked through
''' Tint, which reads the colour of a single-colour image. Spoken speech is checked in the captured
''' console output, and experience is checked both on the label and in the database.
''' </summary>
Public Class WelcomeTests
    <Fact>
    Public Sub WelcomeListsTheRecognizerAndShowsTheMenuAndVoiceLevel()
        OnUi(Sub()
                 LogIn("10001", "gold0")
                 Dim welcome As VIKImain = Forms.VIKImain
                 Assert.Equal(1, welcome.SREngines.Items.Count)
                 Assert.Contains("menu.swf", welcome.swfmenu.Text)
                 Say("viki")
                 ' The progress bar moves above zero once an utterance is heard.
                 Assert.True(welcome.pb1.Value > 0)
             End Sub)
    End Sub

    <Fact>
    Public Sub LetsBeginOrTheMenuOpensTheLessons()
        OnUi(Sub()
                 LogIn("10001", "gold0")
                 Dim opened As Form = Nothing
                 Answer(Sub() Say("viki let's begin"), Sub(form) opened = form)
                 Assert.Same(Forms.main, opened)
                 ' OnUi resets statetype to 0, so a value of 4 shows the command set it.
                 Assert.Equal(4, nettest.statetype)
                 ' Cleared so that the second Assert.Same proves the menu click opened the lesson
                 ' window itself.
                 opened = Nothing
                 Forms.VIKImain.swfmenu.Visible = True
                 Answer(Sub() ClickOn(Forms.VIKImain.swfmenu), Sub(form) opened = form)
                 Assert.Same(Forms.main, opened)
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseSystemSpeaksAndReturnsToLogin()
        OnUi(Sub()
                 LogIn("10001", "gold0")
                 Dim welcome As VIKImain = Forms.VIKImain
                 Say("viki please close system")
                 Assert.Contains("VIKI: The system will close", Spoken())
                 Assert.True(welcome.IsDisposed)
                 Assert.True(Forms.Login.Visible)
                 Assert.Equal("已退出", Forms.Login.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SwitchBackgroundShowsEachPictureThenWraps()
        OnUi(Sub()
                 LogIn("10001", "gold0")
                 Dim welcome As VIKImain = Forms.VIKImain
                 Say("switch background")
                 ' The switches alternate between two pictures: the second is redder than the
                 ' first, and a third switch brings back the first colour.
                 Dim first As Color = Tint(welcome.BackgroundImage)
                 Say("switch background")
                 Dim second As Color = Tint(welcome.BackgroundImage)
                 Assert.True(second.R > first.R)
                 Say("switch background")
                 Assert.Equal(first, Tint(welcome.BackgroundImage))
             End Sub)
    End Sub

    <Fact>
    Public Sub SkinsAndForecolorChangeTheLessonWindow()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           Say("switch skins")
                           Dim skin As Color = Tint(Forms.main.BackgroundImage)
                           ' The first skin is grey, with equal red and green.
                           Assert.Equal(skin.R, skin.G)
                           Say("switch skins")
                           Assert.True(Tint(Forms.main.BackgroundImage).R > skin.R)
                           ' The dialog starts on red, and the callback presses its OK, so red
                           ' comes back from the dialog and is applied to the label and the panel.
                           Forms.main.colordiag.Color = Color.Red
                           Assert.NotNull(Answer(Sub() Say("modify forecolor"), Sub(dialog) dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()))
                           Assert.Equal(Color.Red, Forms.main.Labfinal.ForeColor)
                           Assert.Equal(Color.Red, Forms.main.Panel1.ForeColor)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub EachRecognitionCountsAndGoodbyeSavesExperience()
        OnUi(Sub()
                 LogIn("10001", "gold0")
                 Dim start As Integer = nettest.userinfor.mexperience
                 Say("viki")
                 Say("nothing the grammar holds")
                 ' Of the two utterances only one adds to the label.
                 Assert.Equal("经验值:" & start + 1, Forms.VIKImain.experience.Text)
                 ' Goodbye is spoken while the lesson window is open. Starting from 10, the row
                 ' then holds 11 while the label reads 13.
                 Answer(Sub() Say("viki let's begin"), Sub(form) Say("viki goodbye"))
                 Assert.Equal(start + 1, CInt(Query("select experience from cards where cardID='10001'")))
                 Assert.Equal("经验值:" & start + 3, Forms.VIKImain.experience.Text)
             End Sub)
    End Sub
End Class

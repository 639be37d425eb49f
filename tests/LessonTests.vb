Public Class LessonTests
    ''' <summary>Chooses the sample course book and its first lesson, as the learner does.</summary>
    Private Sub OpenFirstLesson()
        Say("viki choose books")
        Choose(Forms.main.Listviewbooks, "英语口语入门")
        Choose(Forms.main.Listcourse, "Lesson 1 Greetings")
    End Sub

    <Fact>
    Public Sub ChoosingBookAndLessonLoadsItsSentencesAndGrammar()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           Say("viki choose books")
                           Assert.Equal({"英语口语入门"}, Forms.main.Listviewbooks.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                           Choose(Forms.main.Listviewbooks, "英语口语入门")
                           Assert.Equal({"Lesson 1 Greetings", "Lesson 2 At school"}, Forms.main.Listcourse.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                           Choose(Forms.main.Listcourse, "Lesson 1 Greetings")
                           Assert.Equal(4, Forms.main.List1.Items.Count)
                           Assert.Contains("VIKI: this lesson has4 sentences", Spoken())
                           ' Saying a sentence of the loaded lesson is expected to add exactly one
                           ' experience point to the card in memory.
                           Dim experience As Integer = nettest.userinfor.mexperience
                           Say("Nice to meet you")
                           Assert.Equal(experience + 1, nettest.userinfor.mexperience)
                           ' Asking for courses again brings back the course list of the book
                           ' already chosen, so both lessons are listed.
                           Say("viki choose courses")
                           Assert.True(Forms.main.Listcourse.Visible)
                           Assert.Equal(2, Forms.main.Listcourse.Items.Count)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub CoursesBeforeABookAskForTheBook()
        ' With no book chosen yet, asking for courses is expected to answer 请先选书 rather than open
        ' a list.
        OnUi(Sub() Learn("10001", "gold0", Sub() Assert.Equal("请先选书", Answer(Sub() Say("viki choose courses")))))
    End Sub

    <Fact>
    Public Sub NextPreviousAndAgainStepThroughTheLesson()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           OpenFirstLesson()
                           ' The first Button4 press after choosing a lesson shows its first
                           ' sentence, with the translation in TextBox2.
                           Forms.main.Button4.PerformClick()
                           Assert.Equal("Good morning.", Forms.main.TextBox1.Text)
                           Assert.Equal("早上好。", Forms.main.TextBox2.Text)
                           ' The spoken next and last commands step through the lesson, and moving
                           ' on also has VIKI read the new sentence.
                           Say("next sentence")
                           Assert.Equal("How are you today?", Forms.main.TextBox1.Text)
                           Assert.Contains("VIKI: How are you today?", Spoken())
                           Say("last sentence")
                           Assert.Equal("Good morning.", Forms.main.TextBox1.Text)
                           ' Button1 at the first sentence is expected to stay there and only have
                           ' VIKI say it is at the beginning.
                           Forms.main.Button1.PerformClick()
                           Assert.Contains("VIKI: at the begining of course", Spoken())
                           ' "i beg your pardon" repeats the current sentence, so that sentence is
                           ' the last line VIKI spoke.
                           Say("i beg your pardon")
                           Assert.EndsWith("VIKI: Good morning." & Environment.NewLine, Spoken())
                           Forms.main.Button4.PerformClick()
                           Assert.Equal("Good morning.", Forms.main.TextBox1.Text)
                           ' Choosing another course is expected to start again at its first
                           ' sentence.
                           Say("viki choose courses")
                           Choose(Forms.main.Listcourse, "Lesson 2 At school")
                           Forms.main.Button4.PerformClick()
                           Assert.Equal("This is my classroom.", Forms.main.TextBox1.Text)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub HeardWordsShowLiveAndTheSentenceIsMarked()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           OpenFirstLesson()
                           Forms.main.Button4.PerformClick()
                           ' Two presses leave "How are you today?" as the sentence to say.
                           Forms.main.Button4.PerformClick()
                           ' Three of its four words are said. L1 shows the whole of what was
                           ' heard, and Labfinal lists the heard words with the missing one,
                           ' today, in 【】.
                           Say("how are you")
                           Assert.Equal("how are you", Forms.VIKImain.L1.Text)
                           Assert.Equal(" how are you 【today】", Forms.main.Labfinal.Text)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub SentenceMakingMutesVikiAndListeningHidesTheText()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           OpenFirstLesson()
                           ' Button6 starts sentence making: the English sentence is hidden,
                           ' Button7 is disabled, and VIKI stays silent on the next sentence until
                           ' Button6 is pressed again.
                           Forms.main.Button6.PerformClick()
                           Assert.False(Forms.main.TextBox1.Visible)
                           Assert.False(Forms.main.Button7.Enabled)
                           Forms.main.Button4.PerformClick()
                           Assert.DoesNotContain("Good morning.", Spoken())
                           Forms.main.Button6.PerformClick()
                           Forms.main.Button4.PerformClick()
                           Assert.Contains("VIKI: How are you today?", Spoken())
                           ' Button7 toggles the translation in TextBox2 off and back on.
                           Forms.main.Button7.PerformClick()
                           Assert.False(Forms.main.TextBox2.Visible)
                           Forms.main.Button7.PerformClick()
                           Assert.True(Forms.main.TextBox2.Visible)
                           ' The spoken commands are expected to do as the buttons do: sentence
                           ' making hides only TextBox1, while listening practice also hides
                           ' TextBox2.
                           Say("viki sentence making")
                           Assert.False(Forms.main.TextBox1.Visible)
                           Assert.True(Forms.main.TextBox2.Visible)
                           Say("viki listening practice")
                           Assert.False(Forms.main.TextBox2.Visible)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub FreeConversationAnswersFromSpeech()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           ' statetype 6 is free conversation, where an answer fills TextBox2 with
                           ' the VIKI: prefix and is also spoken.
                           Say("viki artificial intelligence")
                           Assert.Equal(6, nettest.statetype)
                           Say("what is your name")
                           Assert.Equal("VIKI: My name is VIKI.", Forms.main.TextBox2.Text)
                           Assert.Contains("VIKI: My name is VIKI.", Spoken())
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub SituationalDialogueAnswersFromTheLessonAndGoesBack()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           OpenFirstLesson()
                           ' Button9 opens situational dialogues on Panel2. Button13 there asks
                           ' for a book first, and after Button12 the book and dialogue are chosen
                           ' from the same lists as lessons.
                           Forms.main.Button9.PerformClick()
                           Assert.True(Forms.main.Panel2.Visible)
                           Assert.Equal("请先选书", Answer(Sub() Forms.main.Button13.PerformClick()))
                           Forms.main.Button12.PerformClick()
                           Choose(Forms.main.Listviewbooks, "旅行英语")
                           Choose(Forms.main.Listcourse, "At the airport")
                           Assert.Equal(2, Forms.main.List1.Items.Count)
                           ' A line of the dialogue is answered with the next one, which starts
                           ' TextBox2 without the VIKI: prefix.
                           Say("where can i check in")
                           Assert.StartsWith("The check-in desk is over there.", Forms.main.TextBox2.Text)
                           Assert.Contains("VIKI: The check-in desk is over there.", Spoken())
                           ' Going back shows Panel1 and sets statetype to 4. No book is kept from
                           ' before, so Button3 asks for one again.
                           Say("viki go back to main courses")
                           Assert.True(Forms.main.Panel1.Visible)
                           Assert.Equal(4, nettest.statetype)
                           Assert.Equal("请先选书", Answer(Sub() Forms.main.Button3.PerformClick()))
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub VikiLearnsATaughtPairAndAnswersIt()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           Dim learnt As String = Nothing
                           ' "viki start learning" is expected to open the information form in its
                           ' vikistart job. Its first two boxes hold what the learner says and
                           ' VIKI's answer, and OK hands them to main.Rememberit.
                           Answer(Sub() Say("viki start learning"),
                                  Sub(form)
                                      Forms.information.TextBox1.Text = "are you a robot"
                                      Forms.information.TextBox2.Text = "No, I am your coach."
                                      learnt = Answer(Sub() Forms.information.OK.PerformClick())
                                  End Sub)
                           Assert.Equal("你教VIKI的她都学会了", learnt)
                           ' The taught pair is then answered in free conversation like a built-in
                           ' one, with the VIKI: prefix.
                           Say("viki artificial intelligence")
                           Say("are you a robot")
                           Assert.Equal("VIKI: No, I am your coach.", Forms.main.TextBox2.Text)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub NothingToLearnIsRefused()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           Dim refused As String = Nothing
                           ' Button10 also opens the form, whose boxes come up cleared. OK with
                           ' nothing typed is expected to be refused with this message.
                           Answer(Sub() Forms.main.Button10.PerformClick(), Sub(form) refused = Answer(Sub() Forms.information.OK.PerformClick()))
                           Assert.Equal("没有可学习的数据,请输入英文数据", refused)
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub ResetClearsTheLessonAndGoodbyeReturnsToTheWelcome()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           OpenFirstLesson()
                           Forms.main.Button4.PerformClick()
                           Forms.main.Button7.PerformClick()
                           ' Reset is expected to clear the sentence, restore Button7's 听力练习 label
                           ' after the toggle above, and enable Button6 again.
                           Say("viki reset system")
                           Assert.Equal("", Forms.main.TextBox1.Text)
                           Assert.Equal("听力练习", Forms.main.Button7.Text)
                           Assert.True(Forms.main.Button6.Enabled)
                           Dim lessons As main = Forms.main
                           ' Button11 is expected to dispose of the lesson window, which is
                           ' checked through the reference taken before the click.
                           lessons.Button11.PerformClick()
                           Assert.True(lessons.IsDisposed)
                       End Sub)
                 ' After Learn returns, the welcome window is back: its Flash menu is visible, it
                 ' is enabled, nettest.window is 0 so it listens again, and VIKI has said bye bye.
                 Assert.True(Forms.VIKImain.swfmenu.Visible)
                 Assert.True(Forms.VIKImain.Enabled)
                 Assert.Equal(0, nettest.window)
                 Assert.Contains("VIKI: bye bye", Spoken())
             End Sub)
    End Sub

    <Fact>
    Public Sub RecognitionModesAndVoiceTraining()
        OnUi(Sub()
                 Learn("10001", "gold0",
                       Sub()
                           Dim experience As Integer = nettest.userinfor.mexperience
                           Forms.main.Radspeechb.PerformClick()
                           Say("any words at all")
                           Assert.Equal(experience + 1, nettest.userinfor.mexperience)
                           Forms.main.Radspeecha.PerformClick()
                           Say("any words at all")
                           Assert.Equal(experience + 1, nettest.userinfor.mexperience)
                           ClickOn(Forms.main.LinkLabel1)
                           Assert.Contains("UserTraining: 开始语音特征数据训练", Spoken())
                       End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub FreeEditionHasItsOwnPanelAndBasicDialogues()
        OnUi(Sub()
                 Learn("20001", "free0",
                       Sub()
                           ' Card 20001 gets Paneltry instead of Panel1 and no books, unlike card
                           ' 10001's one book. Button15 lists basic dialogues whose phrases appear
                           ' in textuserview.
                           Assert.True(Forms.main.Paneltry.Visible)
                           Assert.False(Forms.main.Panel1.Visible)
                           Say("viki choose books")
                           Assert.Equal(0, Forms.main.Listviewbooks.Items.Count)
                           Forms.main.Button15.PerformClick()
                           Choose(Forms.main.Listcourse, "问候")
                           Assert.Contains("hello viki", Forms.main.textuserview.Text)
                           Say("hello viki")
                           Assert.StartsWith("Hello, nice to see you.", Forms.main.TextBox2.Text)
                           ' After Button16, answers fill TextBox2 exactly with the VIKI: prefix,
                           ' as in free conversation, unlike the dialogue answer above.
                           Forms.main.Button16.PerformClick()
                           Say("do you like english")
                           Assert.Equal("VIKI: Yes, I like it very much.", Forms.main.TextBox2.Text)
                           Dim lessons As main = Forms.main
                           ' Button17 is expected to close the lesson window in the free edition,
                           ' as Button11 does in the full one.
                           lessons.Button17.PerformClick()
                           Assert.True(lessons.IsDisposed)
                       End Sub)
             End Sub)
    End Sub
End Class

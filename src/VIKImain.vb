' Runs a voice-driven window on the SAPI automation library. On load it refuses a second running
' copy, lists the installed speech recognizers and fills in the user's labels. Each of mainmenu,
' speechcourse and mydialogs disables and drops the current recognition context, builds a new
' in-process recognizer on the first audio input, and compiles a set of phrases into one top-level
' rule named "greeting"; samplemodel loads dictation instead. The Recognition handler compares the
' recognised text with those phrases and, gated by the shared window, statetype and
' userinfor.mgrade values, calls into the main form or into the background, skin and colour
' helpers here. Because RC is declared WithEvents, each new context assigned to it takes over the
' AudioLevel, Hypothesis and Recognition handlers.
Imports SpeechLib
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Public Class VIKImain
    ''' <summary>
    ''' Replaced every time a grammar is rebuilt; assigning a new context to this WithEvents field
    ''' moves the event handlers below onto it.
    ''' </summary>
    Public WithEvents RC As SpInProcRecoContext
    ''' <summary>
    ''' Only samplemodel sets this, to a dictation grammar.
    ''' </summary>
    Public Grammar As ISpeechRecoGrammar
    ''' <summary>
    ''' Assigned twice per build: the first grammar only collects the rules, and the second loads
    ''' the compiled result.
    ''' </summary>
    Dim commandGrammar As ISpeechRecoGrammar
    Public RecoResult As ISpeechRecoResult
    ''' <summary>
    ''' Position of the next file to show from the background folder; starts at 0 and is wrapped by
    ''' background.
    ''' </summary>
    Dim Index As Short
    ''' <summary>
    ''' Same kind of position as Index, but for the mainskin folder, so the two cycles advance
    ''' independently.
    ''' </summary>
    Dim skinIndex As Short
    Private Sub VIKImain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' UBound returns the array length minus one, so a value above 0 means at least two
        ' processes share this name, the current one included.
        If UBound(System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName)) > 0 Then
            MsgBox("程序已经运行，不能再次装载。", MsgBoxStyle.Exclamation)
            ' Exit Sub after Close keeps the recognizer setup below from running on a form that is
            ' closing.
            Me.Close()
            Exit Sub
        End If

        Dim token As ISpeechObjectToken
        ' This context is only used to list recognizers, and the order of SREngines matches the
        ' order GetRecognizers returns; the selection handler relies on that when it uses the same
        ' index into both lists.
        RC = New SpInProcRecoContext
        For Each token In RC.Recognizer.GetRecognizers()
            SREngines.Items.Add(token.GetDescription())
        Next
        ' Changing the selection from nothing to 0 raises SREngines_SelectedIndexChanged, which
        ' builds the first grammar through mainmenu.
        SREngines.SelectedIndex = 0

        ' The movie reports menu picks through FSCommand, which menu_FSCommand handles.
        swfmenu.LoadMovie(0, My.Application.Info.DirectoryPath + "\menu\menu.swf") '播入swf文件（主菜单）

        '用户信息
        username.Text = "用户名:" + userinfor.musername.Trim
        ' The Recognition handler updates this label again each time speech is recognised.
        experience.Text = "经验值:" + userinfor.mexperience.ToString()
        logntimes.Text = "登陆次数:" + userinfor.logntimes.ToString()
        ' Values outside 1 to 4 leave the label empty.
        Select Case userinfor.mgrade
            Case 1
                usergread.Text = "免费版"
            Case 2
                usergread.Text = "黄金版"
            Case 3
                usergread.Text = "钻石版"
            Case 4
                usergread.Text = "蓝钻版"
        End Select
        '区分等级
    End Sub


    ''' <summary>
    ''' The item the user picks is not used directly: the loop below chooses by token Id, and
    ''' mainmenu then repeats the whole setup, so the context created here is replaced at once.
    ''' </summary>
    Private Sub SREngines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SREngines.SelectedIndexChanged
        Dim intCount As Integer = 0
        ' Disabling the old context before dropping it stops it from raising more events once a
        ' new one is attached.
        If RC IsNot Nothing Then RC.State = SpeechRecoContextState.SRCS_Disabled
        RC = Nothing
        Dim Reco As New SpInprocRecognizer
        Dim AudioCat As New SpObjectTokenCategory
        AudioCat.SetId(SpeechStringConstants.SpeechCategoryAudioIn)

        ' Uses the first audio input device the system lists; with none, Item(0) raises an error.
        Reco.AudioInput = AudioCat.EnumerateTokens().Item(0)
        For intCount = 0 To SREngines.Items.Count - 1

            ' InStr returns the match position, or 0 when there is none, so any match counts as
            ' True. The loop keeps going, so the last matching recognizer wins; if none match, the
            ' recognizer's default stays in place.
            If InStr(Reco.GetRecognizers.Item(intCount).Id, "1033") Then
                Reco.Recognizer = Reco.GetRecognizers.Item(intCount)
                SREngines.SelectedIndex = intCount
            End If
        Next

        RC = Reco.CreateRecoContext()
        ' All events are requested because the AudioLevel and Hypothesis handlers depend on events
        ' beyond final recognitions.
        RC.EventInterests = SpeechRecoEvents.SREAllEvents

        mainmenu()

    End Sub
    ''' <summary>
    ''' Builds the welcome-screen grammar. Setting statetype to 0 keeps the statetype-gated branches
    ''' in RC_Recognition from firing.
    ''' </summary>
    Public Sub mainmenu()

        Dim intCount As Integer = 0
        statetype = 0
        If RC IsNot Nothing Then RC.State = SpeechRecoContextState.SRCS_Disabled
        RC = Nothing
        Dim Reco As New SpInprocRecognizer
        Dim AudioCat As New SpObjectTokenCategory
        AudioCat.SetId(SpeechStringConstants.SpeechCategoryAudioIn)

        Reco.AudioInput = AudioCat.EnumerateTokens().Item(0)
        For intCount = 0 To SREngines.Items.Count - 1

            If InStr(Reco.GetRecognizers.Item(intCount).Id, "1033") Then
                Reco.Recognizer = Reco.GetRecognizers.Item(intCount)
                SREngines.SelectedIndex = intCount
            End If
        Next

        RC = Reco.CreateRecoContext()
        RC.EventInterests = SpeechRecoEvents.SREAllEvents

        Dim strXML As String

        strXML = ""

        Dim C As Object

        Dim grammarRule As ISpeechGrammarRule
        Dim grammarRuleState As ISpeechGrammarRuleState
        commandGrammar = RC.CreateGrammar()  '如果没有这个语句创建的语法规则不起作用
        Dim grammarRules As ISpeechGrammarRules = commandGrammar.Rules
        ' Every builder uses the rule name "greeting" with id 1, so the CmdSetRuleState call after
        ' loading can find the rule by that name.
        grammarRule = grammarRules.Add("greeting", SpeechRuleAttributes.SRATopLevel, 1)
        'create a new grammar rule

        grammarRuleState = grammarRule.InitialState
        'add words
        grammarRuleState.AddWordTransition(Nothing, "viki please close system", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        ' A transition with a Nothing target ends the rule, so each phrase added this way is a
        ' complete alternative; the " " separator splits it into words.
        grammarRuleState.AddWordTransition(Nothing, "viki train from files", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        ' On its own, "viki" matches no branch in RC_Recognition, so hearing it only adds
        ' experience.
        grammarRuleState.AddWordTransition(Nothing, "viki", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "switch background", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "switch skins", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "modify forecolor", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        ' Recognised in any window through the lowercased comparison, which calls startmain.
        grammarRuleState.AddWordTransition(Nothing, "viki let's begin", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        ' CommitAndSave compiles the rules into C and puts any compile error text into strXML. A
        ' fresh grammar then loads C, so the first commandGrammar only serves to build the rule.
        C = commandGrammar.Rules.CommitAndSave(strXML)
        commandGrammar = RC.CreateGrammar()
        ' Loaded as static, while speechcourse and mydialogs load theirs as dynamic.
        commandGrammar.CmdLoadFromMemory(C, SpeechLoadOption.SLOStatic)  '每次创建都必须有这条语句
        commandGrammar.CmdSetRuleState("greeting", SpeechRuleState.SGDSActive)
        '激活这一个语法规则

        'Update the state
        RC.State = SpeechRecoContextState.SRCS_Enabled

    End Sub
    ''' <summary>
    ''' Each audio level the engine reports goes straight into pb1, so pb1's range must cover those
    ''' levels or setting Value raises an error.
    ''' </summary>
    Private Sub RC_AudioLevel(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal AudioLevel As Integer) Handles RC.AudioLevel
        'Update the volume progress bar
        pb1.Value = AudioLevel
    End Sub
    ''' <summary>
    ''' Raised repeatedly while the user is still speaking, each time with the partial text.
    ''' main.results receives the current course sentence and that partial text, both trimmed and
    ''' lowercased, and Labfinal shows what it returns.
    ''' </summary>
    Private Sub RC_Hypothesis(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult) Handles RC.Hypothesis
        'Show the speech recognised so far
        L1.Text = Result.PhraseInfo.GetText()
        '找相似句
        main.Labfinal.Text = main.results(LCase(Trim(stringcourse)), LCase(Trim(L1.Text)))
    End Sub


    ''' <summary>
    ''' Every test below is a separate If, not ElseIf, so one result can trigger several actions.
    ''' The first group compares the exact, case-sensitive text, while the later group trims and
    ''' lowercases it. Grade 1 users in window 1 get only "viki goodbye". For example, "next
    ''' sentence" with window 1 and mgrade 2 calls main.recordnext, whatever statetype is.
    ''' </summary>
    Private Sub RC_Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult) Handles RC.Recognition

        '设置了语法规则以后主界面的操作（第二等级）
        If window = 1 And Result.PhraseInfo.GetText() = "viki goodbye" Then
            main.goodbye()
        End If
        ' statetype 4 is what startmain and menu_FSCommand set when the main form opens.
        If window = 1 And userinfor.mgrade > 1 And statetype = 4 And Result.PhraseInfo.GetText() = "viki choose books" Then
            main.books()
        End If
        If window = 1 And userinfor.mgrade > 1 And statetype = 4 And Result.PhraseInfo.GetText() = "viki choose courses" Then
            main.courses()
        End If
        ' From here down to the statetype 7 branches, only the window and grade are checked, not
        ' statetype.
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "last sentence" Then
            main.recordpre()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "next sentence" Then
            main.recordnext()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "i beg your pardon" Then
            main.sayitagain()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "viki sentence making" Then
            main.sentences()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "viki listening practice" Then
            main.listen()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "viki artificial intelligence" Then
            main.freeconversa()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "viki situational dialogs" Then
            main.Situational()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "viki start learning" Then
            main.vikistardy()
        End If
        If window = 1 And userinfor.mgrade > 1 And Result.PhraseInfo.GetText() = "viki reset system" Then
            main.reset()
        End If
        ' These three need statetype 7, the conversation state that also routes every result to
        ' main.queryconversations below.
        If window = 1 And userinfor.mgrade > 1 And statetype = 7 And Result.PhraseInfo.GetText() = "viki conversations books" Then
            main.conversationbooks()
        End If
        If window = 1 And userinfor.mgrade > 1 And statetype = 7 And Result.PhraseInfo.GetText() = "viki conversations courses" Then
            main.conversationcourse()
        End If
        If window = 1 And userinfor.mgrade > 1 And statetype = 7 And Result.PhraseInfo.GetText() = "viki go back to main courses" Then
            main.goback()
        End If

        ' window 0 is the welcome screen, the state before startmain sets it to 1.
        If window = 0 And Result.PhraseInfo.GetText = "viki please close system" Then  '欢迎界面
            exitviki()
        End If

        If window = 0 And Result.PhraseInfo.GetText = "viki Basic Conversations" Then
            startmain()
        End If
        ' In statetype 6 and 7, every recognised result is passed on, whether or not it also
        ' matched a command above.
        If statetype = 6 Then  '进对话的时候
            main.dialogsquery()
            '进对话的情况下
        End If

        If statetype = 7 Then  '进对话的时候
            main.queryconversations()
            '进对话的情况下
        End If

        '不设语法规则情况下的简单操作
        If LCase(Trim(Result.PhraseInfo.GetText)) = LCase("switch background") Then  '切换背景
            background()

        End If
        If LCase(Trim(Result.PhraseInfo.GetText)) = LCase("switch skins") Then  '切换主界面皮肤
            skin()
        End If
        If LCase(Trim(Result.PhraseInfo.GetText)) = LCase("viki let's begin") Then
            startmain() '进入主界面
        End If

        If LCase(Trim(Result.PhraseInfo.GetText)) = LCase("modify forecolor") Then
            forecorlor() '改变前景色
        End If
        If LCase(Trim(Result.PhraseInfo.GetText)) = LCase("viki system introductions") Then
            Shell("c:\Program Files\Internet Explorer\IEXPLORE.exe  " + "http://www.lorvorio.example", AppWinStyle.MinimizedFocus)
        End If
        ' Experience goes up by one on every Recognition event, even when no command matched.
        userinfor.mexperience = userinfor.mexperience + 1
        experience.Text = "经验值:" + userinfor.mexperience.ToString()
    End Sub
   
    ''' <summary>
    ''' Enters the main form as window 1, statetype 4. speechcourse must run before ShowDialog,
    ''' because ShowDialog is modal and does not return until main closes.
    ''' </summary>
    Public Sub startmain()
        swfmenu.Visible = False


        If swfmenu.Visible = False Then
            window = 1
            statetype = 4
            Call speechcourse()
            main.ShowDialog()
        End If
    End Sub
    Public Sub forecorlor()
        ' Any runtime error in the dialog or the loop jumps to label 30. A normal finish also
        ' falls through to 30, where Err.Number is 0, so no message appears.
        On Error GoTo 30
        ' Cancelling the dialog leaves every colour as it was.
        If main.colordiag.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim ctls As Control
        ' Only main's direct child controls change; controls inside containers keep their colour.
        For Each ctls In main.Controls
            ctls.ForeColor = main.colordiag.Color
        Next

30:
        If Err.Number <> 0 Then
            MsgBox("颜色信息出错")
        End If
    End Sub
    Public Sub exitviki()
        ' Speak without flags returns only after the sentence has been spoken, so the voice
        ' finishes before this form is disposed.
        RC.Voice.Speak("The system will close")
        Me.Dispose()
        Me.Close()
        ' Puts the login form back into its signed-out look before it is shown again.
        Login.Text = "已退出"
        Login.Panel1.Visible = True
        Login.Labconnecting.Visible = False
        Login.Show()
    End Sub
    ''' <summary>
    ''' Builds the main-form grammar: the fixed command phrases plus every entry in main.List1 as a
    ''' phrase of its own, so a whole course sentence can be recognised as one result.
    ''' </summary>
    Public Sub speechcourse()
        Dim intCount As Integer = 0
        If RC IsNot Nothing Then RC.State = SpeechRecoContextState.SRCS_Disabled
        RC = Nothing
        Dim Reco As New SpInprocRecognizer
        Dim AudioCat As New SpObjectTokenCategory
        AudioCat.SetId(SpeechStringConstants.SpeechCategoryAudioIn)

        Reco.AudioInput = AudioCat.EnumerateTokens().Item(0)
        For intCount = 0 To SREngines.Items.Count - 1

            If InStr(Reco.GetRecognizers.Item(intCount).Id, "1033") Then
                Reco.Recognizer = Reco.GetRecognizers.Item(intCount)
                SREngines.SelectedIndex = intCount
            End If
        Next

        RC = Reco.CreateRecoContext()
        RC.EventInterests = SpeechRecoEvents.SREAllEvents

        Dim strXML As String

        strXML = ""

        Dim C As Object


        Dim grammarRule As ISpeechGrammarRule
        Dim grammarRuleState As ISpeechGrammarRuleState
        commandGrammar = RC.CreateGrammar()  '如果没有这个语句创建的语法规则不起作用
        Dim grammarRules As ISpeechGrammarRules = commandGrammar.Rules
        grammarRule = grammarRules.Add("greeting", SpeechRuleAttributes.SRATopLevel, 1)
        'create a new grammar rule
        grammarRuleState = grammarRule.InitialState
        'add words
        grammarRuleState.AddWordTransition(Nothing, "viki goodbye", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "switch background", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "switch skins", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "modify forecolor", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "i beg your pardon", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki choose books", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki choose courses", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "last sentence", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "next sentence", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki sentence making", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki listening practice", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki artificial intelligence", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki situational dialogs", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki start learning", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki conversations books", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki conversations courses", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki go back to main courses", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki reset system", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki system introductions", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        '遍历list
        pb2.Maximum = main.List1.Items.Count
        For intCount = 0 To main.List1.Items.Count - 1
            ' Items are Objects, converted to the phrase string when passed; the entry text
            ' becomes the phrase exactly as listed.
            grammarRuleState.AddWordTransition(Nothing, main.List1.Items(intCount), " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
            pb2.Value = intCount
        Next

        C = commandGrammar.Rules.CommitAndSave(strXML)
        commandGrammar = RC.CreateGrammar()
        ' Dynamic loading, unlike mainmenu's static load; the phrase set here depends on the
        ' current contents of main.List1.
        commandGrammar.CmdLoadFromMemory(C, SpeechLoadOption.SLODynamic)  '每次创建都必须有这条语句
        commandGrammar.CmdSetRuleState("greeting", SpeechRuleState.SGDSActive)
        '激活这一个语法规则
        RC.State = SpeechRecoContextState.SRCS_Enabled  '更新状态
    End Sub
    ''' <summary>
    ''' Same build as speechcourse, with "viki go back" in place of "viki go back to main courses",
    ''' a reset of pb2, and DBNull entries in main.List1 skipped.
    ''' </summary>
    Public Sub mydialogs()
        Dim intCount As Integer = 0
        If RC IsNot Nothing Then RC.State = SpeechRecoContextState.SRCS_Disabled
        RC = Nothing
        Dim Reco As New SpInprocRecognizer
        Dim AudioCat As New SpObjectTokenCategory
        AudioCat.SetId(SpeechStringConstants.SpeechCategoryAudioIn)

        Reco.AudioInput = AudioCat.EnumerateTokens().Item(0)
        For intCount = 0 To SREngines.Items.Count - 1

            If InStr(Reco.GetRecognizers.Item(intCount).Id, "1033") Then
                Reco.Recognizer = Reco.GetRecognizers.Item(intCount)
                SREngines.SelectedIndex = intCount
            End If
        Next

        RC = Reco.CreateRecoContext()
        RC.EventInterests = SpeechRecoEvents.SREAllEvents

        Dim strXML As String

        strXML = ""

        Dim C As Object


        Dim grammarRule As ISpeechGrammarRule
        Dim grammarRuleState As ISpeechGrammarRuleState
        commandGrammar = RC.CreateGrammar()  '如果没有这个语句创建的语法规则不起作用
        Dim grammarRules As ISpeechGrammarRules = commandGrammar.Rules
        grammarRule = grammarRules.Add("greeting", SpeechRuleAttributes.SRATopLevel, 1)
        'create a new grammar rule
        grammarRuleState = grammarRule.InitialState
        'add words

        grammarRuleState.AddWordTransition(Nothing, "viki goodbye", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "switch background", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "switch skins", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "modify forecolor", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "i beg your pardon", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki choose books", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki choose courses", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "last sentence", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "next sentence", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki sentence making", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki listening practice", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki artificial intelligence", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki situational dialogs", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki start learning", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki conversations books", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki conversations courses", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)

        grammarRuleState.AddWordTransition(Nothing, "viki go back", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        grammarRuleState.AddWordTransition(Nothing, "viki system introductions", " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
        ' Resetting pb2 first makes the bar start from the beginning, even if an earlier build
        ' left it further along.
        pb2.Value = 0
        '遍历list
        pb2.Maximum = main.List1.Items.Count
        For intCount = 0 To main.List1.Items.Count - 1
            ' DBNull entries add no phrase and do not move the bar; every other entry is added as
            ' its own phrase.
            If IsDBNull(main.List1.Items(intCount)) Then
            Else
                grammarRuleState.AddWordTransition(Nothing, main.List1.Items(intCount), " ", SpeechGrammarWordType.SGLexical, "", 0, "", 1)
                pb2.Value = intCount  '将进度条调整为遍历的过程百分比
            End If
        Next


        C = commandGrammar.Rules.CommitAndSave(strXML)
        commandGrammar = RC.CreateGrammar()
        commandGrammar.CmdLoadFromMemory(C, SpeechLoadOption.SLODynamic)  '每次创建都必须有这条语句
        commandGrammar.CmdSetRuleState("greeting", SpeechRuleState.SGDSActive)
        '激活这一个语法规则
        RC.State = SpeechRecoContextState.SRCS_Enabled  '更新状态
    End Sub
    ''' <summary>
    ''' Replaces the command grammar with free dictation, so RC_Recognition gets arbitrary text;
    ''' only exact phrase matches and the statetype 6 and 7 branches act on it.
    ''' </summary>
    Public Sub samplemodel()
        Dim intCount As Integer = 0
        If RC IsNot Nothing Then RC.State = SpeechRecoContextState.SRCS_Disabled
        RC = Nothing
        Dim Reco As New SpInprocRecognizer
        Dim AudioCat As New SpObjectTokenCategory
        AudioCat.SetId(SpeechStringConstants.SpeechCategoryAudioIn)

        Reco.AudioInput = AudioCat.EnumerateTokens().Item(0)
        For intCount = 0 To SREngines.Items.Count - 1

            If InStr(Reco.GetRecognizers.Item(intCount).Id, "1033") Then
                Reco.Recognizer = Reco.GetRecognizers.Item(intCount)
                SREngines.SelectedIndex = intCount
            End If
        Next

        RC = Reco.CreateRecoContext()
        RC.EventInterests = SpeechRecoEvents.SREAllEvents
        ' The grammar id 1 is just a label; this dictation grammar is kept in Grammar, not in
        ' commandGrammar.
        Grammar = Me.RC.CreateGrammar(1)
        Grammar.DictationLoad()
        Grammar.DictationSetState(SpeechRuleState.SGDSActive)
        ' Retained audio keeps the recorded sound with each recognition result.
        Me.RC.RetainedAudio = SpeechRetainedAudioOptions.SRAORetainAudio
    End Sub

    ''' <summary>
    ''' Only the argument "1" is handled, and it does the same as startmain; the movie's other
    ''' commands are ignored.
    ''' </summary>
    Private Sub menu_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent) Handles swfmenu.FSCommand
        If e.args = "1" Then
            swfmenu.Visible = False	'隐藏主菜单
            If swfmenu.Visible = False Then
                window = 1
                statetype = 4
                Call speechcourse()
                main.ShowDialog()
            End If

        End If
    End Sub
    Public Sub background() '背景
        ' Setting Path refills fileback.Items from that folder. background and skin share
        ' fileback, so each call sets its own folder first.
        fileback.Path = My.Application.Info.DirectoryPath + "\background\"
        ' Past the last file, Index goes back to 0. With 3 files, calls show 0, 1, 2, then 0 again.
        If Index > fileback.Items.Count - 1 Then
            Index = 0
        End If
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ' The file name comes from fileback's list. A file that is not an image makes FromFile
        ' raise an error, and an empty folder makes Items(0) fail.
        Me.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath + "/background/" + fileback.Items(Index))
        ' The wrap check above keeps this Short index within the file count before it is used.
        Index = Index + 1

    End Sub
    ''' <summary>
    ''' Cycles through the images in the mainskin folder, applying them to the main form rather than
    ''' this one.
    ''' </summary>
    Public Sub skin() '皮肤
        fileback.Path = My.Application.Info.DirectoryPath + "\mainskin\"
        ' Same wrap as background, with its own index.
        If skinIndex > fileback.Items.Count - 1 Then
            skinIndex = 0
        End If
        main.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ' The same error cases apply as in background: a non-image file or an empty folder raises
        ' an error here.
        main.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath + "/mainskin/" + fileback.Items(skinIndex))
        skinIndex = skinIndex + 1
    End Sub


End Class

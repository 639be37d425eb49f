' Stand-in for SAPI 5's SpeechLib (speech recognizer, microphone and voice), which these machines
' lack. The microphone is the program's standard input, one utterance a line; the voice writes what
' it says to standard output. Only the members that lorvorio calls are here.
Imports System.Threading

Namespace Global.SpeechLib

    Public Enum SpeechRecoEvents
        SRERecognition = 1
        SREHypothesis = 2
        SREAudioLevel = 4
        SREAllEvents = 7
    End Enum

    Public Enum SpeechRuleAttributes
        SRATopLevel = 1
    End Enum

    Public Enum SpeechGrammarWordType
        SGLexical = 1
    End Enum

    Public Enum SpeechLoadOption
        SLOStatic = 0
        SLODynamic = 1
    End Enum

    Public Enum SpeechRuleState
        SGDSInactive = 0
        SGDSActive = 1
    End Enum

    Public Enum SpeechRecoContextState
        SRCS_Disabled = 0
        SRCS_Enabled = 1
    End Enum

    Public Enum SpeechRecognitionType
        SRTStandard = 0
    End Enum

    Public Enum SpeechRetainedAudioOptions
        SRAONone = 0
        SRAORetainAudio = 1
    End Enum

    Public Class SpeechStringConstants
        Public Const SpeechCategoryAudioIn As String = "AudioInput"
    End Class

    Public Class ISpeechObjectToken
        Public ReadOnly Property Id As String
        Private ReadOnly description As String

        Friend Sub New(ByVal id As String, ByVal description As String)
            Me.Id = id
            Me.description = description
        End Sub

        Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String
            Return description
        End Function
    End Class

    Public Class SpObjectTokenCategory
        Private categoryId As String

        Public Sub SetId(ByVal Id As String, Optional ByVal CreateIfNotExist As Boolean = False)
            categoryId = Id
        End Sub

        ''' <summary>The one audio input here is the stand-in microphone.</summary>
        Public Function EnumerateTokens() As List(Of ISpeechObjectToken)
            Dim tokens As New List(Of ISpeechObjectToken)
            If categoryId = SpeechStringConstants.SpeechCategoryAudioIn Then
                tokens.Add(New ISpeechObjectToken("AudioInput-StandardInput", "Standard input"))
            End If
            Return tokens
        End Function
    End Class

    Public Class SpInprocRecognizer
        Public Property AudioInput As ISpeechObjectToken
        Public Property Recognizer As ISpeechObjectToken

        ''' <summary>One English (1033) recognizer.</summary>
        Public Function GetRecognizers(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As List(Of ISpeechObjectToken)
            ' A fixed token is returned whatever attributes are asked for, whereas SAPI lists the
            ' installed recognizers that match them.
            Return New List(Of ISpeechObjectToken) From {New ISpeechObjectToken("Recognizer-1033-Text", "English recognizer from typed speech")}
        End Function

        Public Function CreateRecoContext() As SpInProcRecoContext
            Return New SpInProcRecoContext(Me)
        End Function

        ''' <summary>No training wizard here: the line names the UI and its title.</summary>
        Public Sub DisplayUI(ByVal hWndParent As Integer, ByVal Title As String, ByVal TypeOfUI As String, Optional ByVal ExtraData As Object = Nothing)
            Console.WriteLine(TypeOfUI & ": " & Title)
        End Sub
    End Class

    Public Class SpInProcRecoContext
        Public Event Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult)
        Public Event Hypothesis(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult)
        Public Event AudioLevel(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal AudioLevel As Integer)

        Public ReadOnly Property Recognizer As SpInprocRecognizer
        Public ReadOnly Property Voice As New SpVoice
        Public Property EventInterests As SpeechRecoEvents = SpeechRecoEvents.SRERecognition
        Public Property State As SpeechRecoContextState = SpeechRecoContextState.SRCS_Enabled
        Public Property RetainedAudio As SpeechRetainedAudioOptions

        Private ReadOnly grammars As New List(Of ISpeechRecoGrammar)
        Private ReadOnly ui As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly owner As Thread = Thread.CurrentThread
        Private Shared ReadOnly contexts As New List(Of SpInProcRecoContext)
        Private Shared microphone As Thread

        Public Sub New()
            Me.New(New SpInprocRecognizer)
        End Sub

        Friend Sub New(ByVal recognizer As SpInprocRecognizer)
            Me.Recognizer = recognizer
            SyncLock contexts
                contexts.Add(Me)
                If microphone Is Nothing Then
                    microphone = New Thread(AddressOf ListenToStandardInput) With {.IsBackground = True}
                    microphone.Start()
                End If
            End SyncLock
        End Sub

        Public Function CreateGrammar(Optional ByVal GrammarId As Object = 0) As ISpeechRecoGrammar
            Dim grammar As New ISpeechRecoGrammar
            grammars.Add(grammar)
            Return grammar
        End Function

        Private Shared Sub ListenToStandardInput()
            Dim line As String = Console.ReadLine()
            While line IsNot Nothing
                Hear(line)
                line = Console.ReadLine()
            End While
        End Sub

        ''' <summary>
        ''' One utterance, as standard input gives it: heard by the newest enabled context, on the
        ''' thread that made the contexts.
        ''' </summary>
        Public Shared Sub Hear(ByVal utterance As String)
            Dim newest As SpInProcRecoContext
            SyncLock contexts
                If contexts.Count = 0 Then Return
                newest = contexts(contexts.Count - 1)
            End SyncLock
            If newest.ui Is Nothing OrElse newest.owner Is Thread.CurrentThread Then
                Heard(utterance)
            Else
                newest.ui.Post(Sub(state) Heard(utterance), Nothing)
            End If
        End Sub

        Private Shared Sub Heard(ByVal utterance As String)
            Dim listener As SpInProcRecoContext
            SyncLock contexts
                listener = contexts.FindLast(Function(c) c.State = SpeechRecoContextState.SRCS_Enabled)
            End SyncLock
            If listener IsNot Nothing Then listener.Listen(utterance)
        End Sub

        Private Sub Listen(ByVal utterance As String)
            Dim words() As String = utterance.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            For i = 0 To words.Length - 1
                If (EventInterests And SpeechRecoEvents.SREAudioLevel) <> 0 Then
                    ' The level is made up from the word's length, 12 per character up to 100
                    ' ("hello" gives 60), whereas SAPI reports the measured input level.
                    RaiseEvent AudioLevel(1, 0, Math.Min(100, words(i).Length * 12))
                End If
                If (EventInterests And SpeechRecoEvents.SREHypothesis) <> 0 Then
                    ' Each hypothesis is the words so far, so "how are you" gives "how", "how are"
                    ' and then "how are you". SAPI's hypotheses are the engine's interim guesses.
                    RaiseEvent Hypothesis(1, 0, New ISpeechRecoResult(String.Join(" ", words, 0, i + 1)))
                End If
            Next
            Dim text As String = Match(utterance)
            If text IsNot Nothing Then
                ' Stream number 1 and position 0 are fixed here, unlike SAPI, which reports the
                ' actual stream and position of the recognition.
                RaiseEvent Recognition(1, 0, SpeechRecognitionType.SRTStandard, New ISpeechRecoResult(text))
            End If
        End Sub

        ''' <summary>The phrase of an active rule that was said, else under dictation what was said.</summary>
        Private Function Match(ByVal utterance As String) As String
            Dim said As String = Plain(utterance)
            For Each grammar In grammars
                For Each rule In grammar.Rules.List
                    If rule.Active Then
                        Dim phrase As String = rule.InitialState.Phrases.Find(Function(p) Plain(p) = said)
                        If phrase IsNot Nothing Then Return phrase
                    End If
                Next
            Next
            If said <> "" AndAlso grammars.Exists(Function(g) g.DictationActive) Then Return utterance.Trim
            Return Nothing
        End Function

        ''' <summary>Lower case, without punctuation, one space between words.</summary>
        Private Shared Function Plain(ByVal text As String) As String
            Dim letters As New String(text.ToLowerInvariant.Where(Function(c) Not Char.IsPunctuation(c)).ToArray)
            Return String.Join(" ", letters.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries))
        End Function
    End Class

    Public Class ISpeechRecoGrammar
        Public ReadOnly Property Rules As New ISpeechGrammarRules
        Friend DictationLoaded As Boolean
        Friend DictationActive As Boolean

        Public Sub CmdLoadFromMemory(ByVal GrammarData As Object, Optional ByVal LoadOption As SpeechLoadOption = SpeechLoadOption.SLOStatic)
            ' Only the rule list that CommitAndSave returns here can be loaded, and the load
            ' option is ignored, whereas SAPI loads compiled grammar data.
            Rules.List.AddRange(CType(GrammarData, List(Of ISpeechGrammarRule)))
        End Sub

        Public Sub CmdSetRuleState(ByVal Name As String, ByVal State As SpeechRuleState)
            For Each rule In Rules.List.FindAll(Function(r) r.Name = Name)
                rule.Active = State = SpeechRuleState.SGDSActive
            Next
        End Sub

        Public Sub DictationLoad(Optional ByVal TopicName As String = "", Optional ByVal LoadOption As SpeechLoadOption = SpeechLoadOption.SLOStatic)
            DictationLoaded = True
        End Sub

        Public Sub DictationSetState(ByVal State As SpeechRuleState)
            DictationActive = DictationLoaded And State = SpeechRuleState.SGDSActive
        End Sub
    End Class

    Public Class ISpeechGrammarRules
        Friend ReadOnly List As New List(Of ISpeechGrammarRule)

        Public Function Add(ByVal RuleName As String, ByVal Attributes As SpeechRuleAttributes, Optional ByVal RuleId As Integer = 0) As ISpeechGrammarRule
            Dim rule As New ISpeechGrammarRule With {.Name = RuleName}
            List.Add(rule)
            Return rule
        End Function

        ''' <summary>The compiled grammar is a copy of the rules, inactive until a grammar loads it.</summary>
        Public Function CommitAndSave(ByRef ErrorText As String) As Object
            ErrorText = ""
            Return List.ConvertAll(Function(r) New ISpeechGrammarRule With {.Name = r.Name, .InitialState = New ISpeechGrammarRuleState(r.InitialState.Phrases)})
        End Function
    End Class

    Public Class ISpeechGrammarRule
        Public Property Name As String
        Public Property InitialState As New ISpeechGrammarRuleState(New List(Of String))
        Friend Active As Boolean
    End Class

    Public Class ISpeechGrammarRuleState
        Friend ReadOnly Phrases As List(Of String)

        Friend Sub New(ByVal phrases As IEnumerable(Of String))
            Me.Phrases = New List(Of String)(phrases)
        End Sub

        Public Sub AddWordTransition(ByVal DestState As ISpeechGrammarRuleState, ByVal Words As String, Optional ByVal Separators As String = " ", Optional ByVal Type As SpeechGrammarWordType = SpeechGrammarWordType.SGLexical, Optional ByVal PropertyName As String = "", Optional ByVal PropertyId As Integer = 0, Optional ByVal PropertyValue As Object = Nothing, Optional ByVal Weight As Single = 1)
            Phrases.Add(Words)
        End Sub
    End Class

    Public Class ISpeechRecoResult
        Public ReadOnly Property PhraseInfo As ISpeechPhraseInfo

        Friend Sub New(ByVal text As String)
            PhraseInfo = New ISpeechPhraseInfo(text)
        End Sub
    End Class

    Public Class ISpeechPhraseInfo
        Private ReadOnly text As String

        Friend Sub New(ByVal text As String)
            Me.text = text
        End Sub

        Public Function GetText() As String
            Return text
        End Function
    End Class

    Public Class SpVoice
        ''' <summary>0 to 100; at 0 nothing is said.</summary>
        Public Property Volume As Integer = 100

        ''' <summary>Says the text as one line on standard output; done when it returns, whatever the flags.</summary>
        Public Function Speak(ByVal Text As String, Optional ByVal Flags As Integer = 0) As Integer
            If Volume > 0 Then Console.WriteLine("VIKI: " & Text)
            Return 1
        End Function
    End Class

End Namespace

Imports System.Collections.Concurrent
Imports System.Threading
Imports MySqlConnector

''' <summary>
''' What the tests share: one thread for every form, as the program has; the answers to the modal
''' windows the program opens; what VIKI says; and the database.
''' </summary>
Public Module Program
    Private ReadOnly jobs As New BlockingCollection(Of Action)
    Private ReadOnly voice As New IO.StringWriter
    Private uiThread As Thread

    ''' <summary>The program's own default form instances.</summary>
    Friend ReadOnly Property Forms As lorvorio.My.MyProject.MyForms
        Get
            Return lorvorio.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Runs the test on the forms' thread, from a fresh start: the login window alone, as the program starts.</summary>
    Public Sub OnUi(ByVal body As Action)
        SyncLock jobs
            If uiThread Is Nothing Then
                Console.SetOut(voice)
                uiThread = New Thread(Sub()
                                          For Each job In jobs.GetConsumingEnumerable()
                                              job()
                                          Next
                                      End Sub) With {.IsBackground = True}
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            jobs.Add(Sub()
                         Try
                             Forms.main = Nothing : Forms.information = Nothing : Forms.VIKImain = Nothing : Forms.Login = Nothing
                             nettest.window = 0 : nettest.statetype = 0 : nettest.booksname = Nothing
                             voice.GetStringBuilder.Clear()
                             Forms.Login.Show()
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>What VIKI has said since the test began.</summary>
    Public Function Spoken() As String
        Return voice.ToString
    End Function

    ''' <summary>
    ''' Runs the action; the first window it opens is handed to answer, on the forms' thread, and
    ''' closed. Gives the message of a message box, else the window's title; Nothing when no window
    ''' opened.
    ''' </summary>
    Public Function Answer(ByVal action As Action, Optional ByVal answerIt As Action(Of Form) = Nothing) As String
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim seen As String = Nothing
        Dim failure As Exception = Nothing
        Dim finished As Boolean
        Dim probe As New Control
        probe.Handle.ToString()
        Dim look As Action = Sub()
                                 If finished Then Exit Sub
                                 Dim opened As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                                 If opened Is Nothing Then Exit Sub
                                 finished = True
                                 Dim message = opened.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                 seen = If(message Is Nothing, opened.Text, CStr(message.GetValue(opened)))
                                 Try
                                     If answerIt IsNot Nothing Then answerIt(opened)
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 If opened.Visible Then opened.Close()
                             End Sub
        Dim watcher As New Thread(Sub()
                                      While Not finished
                                          probe.BeginInvoke(look)
                                          Thread.Sleep(50)
                                      End While
                                  End Sub) With {.IsBackground = True}
        watcher.Start()
        Try
            action()
        Finally
            finished = True
            watcher.Join()
            probe.Dispose()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return seen
    End Function

    ''' <summary>Logs in on the login window as a learner does: card, password, OK.</summary>
    Public Sub LogIn(ByVal card As String, ByVal password As String)
        Forms.Login.UsernameTextBox.Text = card
        Forms.Login.PasswordTextBox.Text = password
        Forms.Login.OK.PerformClick()
    End Sub

    ''' <summary>Logs in and opens the lesson window by voice; the body runs while it is open.</summary>
    Public Sub Learn(ByVal card As String, ByVal password As String, ByVal body As Action)
        LogIn(card, password)
        Assert.Equal("", Answer(Sub() Say("viki let's begin"), Sub(form) body()))
    End Sub

    ''' <summary>A click on an item of a list view.</summary>
    Public Sub Choose(ByVal list As ListView, ByVal text As String)
        Dim item As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text = text)
        item.Focused = True
        item.Selected = True
    End Sub

    ''' <summary>A mouse click on a control that has no PerformClick; on a link it follows the link too.</summary>
    Public Sub ClickOn(ByVal target As Control)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        target.GetType.GetMethod("OnClick", flags).Invoke(target, {EventArgs.Empty})
        Dim link = TryCast(target, LinkLabel)
        If link IsNot Nothing Then link.GetType.GetMethod("OnLinkClicked", flags).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>The colour of a picture, which is one colour throughout.</summary>
    Public Function Tint(ByVal picture As Image) As Color
        Return New Bitmap(picture).GetPixel(5, 5)
    End Function

    ''' <summary>One utterance on the stand-in microphone.</summary>
    Public Sub Say(ByVal utterance As String)
        SpeechLib.SpInProcRecoContext.Hear(utterance)
    End Sub

    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New MySqlConnection("Server=127.0.0.1;Database=sqlspeechasr;User ID=speechasr;Password=<password>;CharSet=utf8mb4")
            connection.Open()
            Dim command As New MySqlCommand(sql, connection)
            For Each value In values
                command.Parameters.Add(New MySqlParameter With {.Value = value})
            Next
            Return command.ExecuteScalar()
        End Using
    End Function
End Module

' Lets a learner pick a book and a lesson from an OLE DB database, step through its sentences, and
' look up replies for a spoken phrase. Choosing a book in Listviewbooks sets booksname, which
' every later query uses as the table name. selectcourse or selectfreecourse then fills listtitle
' with that table's distinct titles and copies them into Listcourse. Picking a title writes it
' into Me.Text, and the loaders query by that caption, so it must be set first. The loaders are
' freecourse, conversations and coursetextall, chosen by userinfor.mgrade and statetype, and
' recordnext and recordpre walk the loaded rows with recordno.
Imports System.Data.OleDb

Public Class main
    ''' <summary>
    ''' Only goodbye and Rememberit open this connection explicitly. The adapters' Fill calls open a
    ''' closed connection themselves and close it again afterwards.
    ''' </summary>
    Private WithEvents MyConn As New OleDbConnection(connstr)
    ''' <summary>
    ''' Every loader replaces this adapter with a new one, so it only ever holds the most recent
    ''' query.
    ''' </summary>
    Private WithEvents MyDataAdapter As OleDbDataAdapter
    Private WithEvents MyDataset As New DataSet
    ''' <summary>
    ''' Holds one title's rows for the conversation and free modes. queryconversations searches it,
    ''' and conversations, entercourse and freecourse fill it.
    ''' </summary>
    Private MyspeechDataSet As New DataSet
    ''' <summary>
    ''' Holds the rows of the current course. Only coursetextall fills it, and recordnext and
    ''' recordpre index it by recordno.
    ''' </summary>
    Private MycoursesDataSet As New DataSet
    ''' <summary>
    ''' recordcount and recordno are the size of the current lesson and the cursor into it; -1 is
    ''' before the first sentence.
    ''' </summary>
    Dim recordcount As Integer = 0
    Dim recordno As Integer = -1
    ''' <summary>
    ''' Holds the whole speech table once dialogs has loaded it. dialogsquery searches it without
    ''' any title filter.
    ''' </summary>
    Private mydialogsdataset As New DataSet
    ''' <summary>
    ''' Finds the first loaded row of the current title whose human text contains the text of
    ''' VIKImain.L1, then shows that row and speaks its viki column. Because of On Error Resume
    ''' Next, a failing line is skipped. With no match, MyDataRow(0) fails, so the text boxes keep
    ''' their old content.
    ''' </summary>
    Public Sub queryconversations()
        On Error Resume Next
        Application.DoEvents()
        Dim phrasestr As String
        Dim ltitlestr As String
        Dim MyDataRow As DataRow()

        ' Doubling single quotes keeps the text inside the quoted literal of the Select filter.
        ' For example, "it's" becomes "it''s".
        phrasestr = Replace(Trim(VIKImain.L1.Text), "'", "''")
        ltitlestr = Replace(Trim(Me.Text), "'", "''")
        ' With caption "Lesson 1" and phrase "how are you", the filter is title='Lesson 1' And
        ' human like'%how are you%'. This is a substring match, so longer sentences containing the
        ' phrase also qualify.
        MyDataRow = MyspeechDataSet.Tables(booksname).Select("title='" & ltitlestr & "' And human like'%" & phrasestr & "%'")
        ' When either column is null, both cells are set to "-" in the in-memory row only, and "-"
        ' is what gets spoken below.
        If IsDBNull(MyDataRow(0).Item("human")) Or IsDBNull(MyDataRow(0).Item("viki")) Then
            MyDataRow(0).Item("human") = "-"
            MyDataRow(0).Item("viki") = "-"
        Else
            ' The English column goes above its Chinese column, with Chr(13) & Chr(10) placing
            ' them on separate lines.
            TextBox1.Text = MyDataRow(0).Item("human") & Chr(13) & Chr(10) & MyDataRow(0).Item("chinesehuman")
            TextBox2.Text = MyDataRow(0).Item("viki") & Chr(13) & Chr(10) & MyDataRow(0).Item("Chineseviki")
        End If
        VIKImain.RC.Voice.Speak(MyDataRow(0).Item("viki"), 1)
    End Sub
    ''' <summary>
    ''' Does the same lookup as queryconversations, but over every row of the speech table. It
    ''' labels the two boxes instead of adding a translation line.
    ''' </summary>
    Public Sub dialogsquery()
        On Error Resume Next
        Application.DoEvents()
        Dim phrasestr As String
        Dim MyDataRow As DataRow()
        phrasestr = Replace(Trim(VIKImain.L1.Text), "'", "''")
        MyDataRow = mydialogsdataset.Tables("speech").Select("human like'%" & phrasestr & "%'")
        If IsDBNull(MyDataRow(0).Item("human")) Or IsDBNull(MyDataRow(0).Item("viki")) Then
            MyDataRow(0).Item("human") = "-"
            MyDataRow(0).Item("viki") = "-"
        Else
            TextBox1.Text = "我: " & MyDataRow(0).Item("human")
            TextBox2.Text = "VIKI: " & MyDataRow(0).Item("viki")
        End If
        VIKImain.RC.Voice.Speak(MyDataRow(0).Item("viki"), 1)
    End Sub

    Private Sub MyConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles MyConn.StateChange
    End Sub
    'when click the listcouse
    Private Sub Listcourse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Listcourse.SelectedIndexChanged
        ' The title must be copied into Me.Text before any loader runs, because each loader builds
        ' its query from the caption. Grade 1 goes straight to freecourse. Otherwise statetype 7
        ' loads a conversation, and any other state loads a course.
        TextBox1.Text = ""
        TextBox2.Text = ""
        textuserview.Text = ""
        If userinfor.mgrade = 1 Then
            Me.Text = Listcourse.FocusedItem.Text
            Listcourse.Visible = False
            freecourse()
            textuserview.Visible = True
        Else
            If statetype = 7 Then
                Me.Text = Listcourse.FocusedItem.Text
                conversations()
                textuserview.Visible = True
            Else
                Me.Text = Listcourse.FocusedItem.Text
                Listcourse.Visible = False
                ' A blank caption skips loading, so the previous lesson data stays in place.
                If Me.Text = "" Then
                Else
                    coursetextall()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads every row of the selected title into MyspeechDataSet and lists the human column in
    ''' List1 and textuserview. It then announces the count and hands control to
    ''' VIKImain.speechcourse. recordno is not reset here, unlike in coursetextall.
    ''' </summary>
    Public Sub conversations()
        Application.DoEvents()
        Dim ltitlestr As String
        Dim i As Integer
        ltitlestr = Replace(Trim(Me.Text), "'", "''")
        i = 0
        List1.Items.Clear()
        ' Fill adds rows to an existing table, so clearing first stops a second lesson from piling
        ' onto the first.
        MyspeechDataSet.Clear()
        Try
            ' Only the title is quote-escaped. The table name booksname is inserted as it stands.
            MyDataAdapter = New OleDbDataAdapter("select * from " & booksname & " where title= '" & ltitlestr & "'", MyConn)
            MyDataAdapter.Fill(MyspeechDataSet, booksname)
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据接收错误")
            Exit Sub
        End Try
        recordcount = MyspeechDataSet.Tables(booksname).Rows.Count
        For i = 0 To MyspeechDataSet.Tables(booksname).Rows.Count - 1
            List1.Items.Add(MyspeechDataSet.Tables(booksname).Rows(i).Item("human"))
            textuserview.Text = textuserview.Text & Chr(13) & Chr(10) & MyspeechDataSet.Tables(booksname).Rows(i).Item("human")
        Next
        Me.Listcourse.Visible = False
        VIKImain.RC.Voice.Speak("this lesson has" & recordcount & " sentences", 1)
        VIKImain.speechcourse()

    End Sub
    ''' <summary>
    ''' Loads the selected title into MycoursesDataSet for course stepping and lists the english
    ''' column. It resets recordno so that the first recordnext shows row 0.
    ''' </summary>
    Public Sub coursetextall()
        Application.DoEvents()
        Dim ltitlestr As String
        Dim i As Integer
        ltitlestr = Replace(Trim(Me.Text), "'", "''")
        i = 0
        List1.Items.Clear()
        MycoursesDataSet.Clear()
        Try
            MyDataAdapter = New OleDbDataAdapter("select * from " & booksname & " where title= '" & ltitlestr & "'", MyConn)
            MyDataAdapter.Fill(MycoursesDataSet, booksname)
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据接收错误")
            Exit Sub
        End Try
        recordcount = MycoursesDataSet.Tables(booksname).Rows.Count
        ' Starting before the first row means recordnext's increment lands on index 0.
        recordno = -1
        For i = 0 To MycoursesDataSet.Tables(booksname).Rows.Count - 1
            List1.Items.Add(MycoursesDataSet.Tables(booksname).Rows(i).Item("english"))
        Next
        Me.Listcourse.Visible = False
        VIKImain.RC.Voice.Speak("this lesson has" & recordcount & " sentences", 1)
        VIKImain.speechcourse()
    End Sub

    ''' <summary>
    ''' Writes the user's experience back to the cards table, then speaks a farewell, returns to the
    ''' main menu and closes this form. If the connection cannot be opened, it shows a message and
    ''' returns, and the form stays open.
    ''' </summary>
    Public Sub goodbye()
        ' OleDb binds ? placeholders by position, not by name, so the two AddWithValue calls must
        ' stay in the same order as the placeholders.
        Dim MyUpCommand As New OleDbCommand("update cards set experience=? where cardID=?", MyConn)
        MyUpCommand.Parameters.AddWithValue("@experience", userinfor.mexperience)
        ' Concatenating "" turns a Nothing card ID into an empty string before it is bound.
        MyUpCommand.Parameters.AddWithValue("@cardID", userinfor.mcardID & "")
        Try
            MyConn.Open()
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "服务器连接错误")
            MyConn.Close()
            Exit Sub
        End Try
        ' Finally closes the connection and disposes the command even if the update throws. The
        ' exception then leaves the method before the form is closed.
        Try
            MyUpCommand.ExecuteNonQuery()
        Finally
            MyConn.Close()
            MyUpCommand.Dispose()
        End Try
        window = 0
        VIKImain.RC.Voice.Speak("bye bye", 0)
        VIKImain.swfmenu.Visible = True
        If VIKImain.swfmenu.Visible Then
            VIKImain.mainmenu()
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        books()
    End Sub
    ''' <summary>
    ''' Listbooks caches book names, so the database is queried only when it is empty. Situational,
    ''' butconversa and goback clear it to force a reload.
    ''' </summary>
    Public Sub books()
        statetype = 4
        If Listbooks.Items.Count = 0 Then
            selectbooks()
        Else
            listviebooks()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        courses()
    End Sub
    ''' <summary>
    ''' listtitle caches the current book's titles in the same way, and a new query runs only when
    ''' it is empty.
    ''' </summary>
    Public Sub courses()
        If listtitle.Items.Count = 0 Then
            Listcourse.Visible = True
            selectcourse()
        Else
            Listcoursetitle()
        End If
    End Sub
    ''' <summary>
    ''' Fills the book cache from the free table and marks conversation mode with statetype 7. The
    ''' progress bar runs from 0 to rows minus 1, advancing once per book.
    ''' </summary>
    Public Sub seletconverbooks()
        Dim i As Integer = 0
        statetype = 7
        List1.Items.Clear()
        Listbooks.Items.Clear()
        Listcourse.Items.Clear()
        Dim tempdataset As New DataSet
        Try
            MyDataAdapter = New OleDbDataAdapter("select * from free", MyConn)
            MyDataAdapter.Fill(tempdataset, "free")
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "选书数据接收错误")
            Exit Sub
        End Try
        VIKImain.pb2.Value = 0
        VIKImain.pb2.Maximum = tempdataset.Tables("free").Rows.Count - 1
        For i = 0 To tempdataset.Tables("free").Rows.Count - 1
            Listbooks.Items.Add(tempdataset.Tables("free").Rows(i).Item("books"))
            VIKImain.pb2.Value = i
        Next
        listviebooks()
    End Sub
    ''' <summary>
    ''' Same as seletconverbooks, but reads book names from the courses table and sets statetype 4.
    ''' </summary>
    Public Sub selectbooks()
        Dim i As Integer
        statetype = 4
        List1.Items.Clear()
        Listbooks.Items.Clear()
        Listcourse.Items.Clear()
        Dim tempdataset As New DataSet
        Try
            MyDataAdapter = New OleDbDataAdapter("select * from courses", MyConn)
            MyDataAdapter.Fill(tempdataset, "courses")
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "选书数据接收错误")
            Exit Sub
        End Try
        VIKImain.pb2.Value = 0
        VIKImain.pb2.Maximum = tempdataset.Tables("courses").Rows.Count - 1
        For i = 0 To tempdataset.Tables("courses").Rows.Count - 1
            Listbooks.Items.Add(tempdataset.Tables("courses").Rows(i).Item("books"))
            VIKImain.pb2.Value = i
        Next
        listviebooks()
    End Sub
    ''' <summary>
    ''' Rebuilds the visible book list from the Listbooks cache, giving each item image index 0, and
    ''' hides the title list.
    ''' </summary>
    Public Sub listviebooks()
        Dim i As Integer = 0
        Listcourse.Visible = False
        Listviewbooks.Items.Clear()
        Listviewbooks.Visible = True
        For i = 0 To Listbooks.Items.Count - 1
            Listviewbooks.Items.Add(Listbooks.Items(i), 0)
        Next
    End Sub
    ''' <summary>
    ''' Queries the distinct titles of the book table named by booksname and caches them in
    ''' listtitle. A failure shows a message and leaves the lists empty.
    ''' </summary>
    Public Sub selectcourse()
        Dim i As Integer = 0
        Listcourse.Visible = True
        listtitle.Items.Clear()
        List1.Items.Clear()
        Application.DoEvents()
        Dim tempdataset As New DataSet
        Try
            ' GROUP BY title returns one row per distinct title. For example, 12 sentences spread
            ' over 3 titles give 3 rows.
            MyDataAdapter = New OleDbDataAdapter("select title from " & booksname & " group by title", MyConn)
            MyDataAdapter.Fill(tempdataset, booksname)
        Catch ex As Exception
            MsgBox("请先选书", MsgBoxStyle.OkOnly, "数据接收错误")
            Exit Sub
        End Try
        VIKImain.pb2.Value = 0
        ' Math.Max keeps the maximum at 0 or more when no titles come back. With 3 titles the bar
        ' goes 0, 1, 2.
        VIKImain.pb2.Maximum = Math.Max(0, tempdataset.Tables(booksname).Rows.Count - 1)
        For i = 0 To tempdataset.Tables(booksname).Rows.Count - 1
            listtitle.Items.Add(tempdataset.Tables(booksname).Rows(i).Item("title"))
            VIKImain.pb2.Value = i
        Next
        Listcoursetitle()
    End Sub
    ''' <summary>
    ''' Copies the cached titles into Listcourse, where selecting one triggers
    ''' Listcourse_SelectedIndexChanged.
    ''' </summary>
    Public Sub Listcoursetitle()
        Dim i As Integer = 0
        Listcourse.Items.Clear()
        Listcourse.Visible = True
        For i = 0 To listtitle.Items.Count - 1
            Listcourse.Items.Add(listtitle.Items(i), 0)
        Next
    End Sub

    ''' <summary>
    ''' Loads the selected title into MyspeechDataSet like conversations does. It also clears
    ''' Listcourse and drives the progress bar, but does not announce the count.
    ''' </summary>
    Public Sub entercourse()
        Application.DoEvents()
        Dim ltitlestr As String
        Dim i As Integer
        List1.Items.Clear()
        ltitlestr = Replace(Trim(Me.Text), "'", "''")
        i = 0
        Listcourse.Items.Clear()
        MyspeechDataSet.Clear()
        Try
            MyDataAdapter = New OleDbDataAdapter("select * from " & booksname & " where title= '" & ltitlestr & "'", MyConn)
            MyDataAdapter.Fill(MyspeechDataSet, booksname)
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据传输错误")
            Exit Sub
        End Try
        VIKImain.pb2.Value = 0
        VIKImain.pb2.Maximum = MyspeechDataSet.Tables(booksname).Rows.Count - 1
        For i = 0 To MyspeechDataSet.Tables(booksname).Rows.Count - 1
            List1.Items.Add(MyspeechDataSet.Tables(booksname).Rows(i).Item("human"))
            VIKImain.pb2.Value = i
        Next
        Me.Listcourse.Visible = False
        VIKImain.speechcourse()
    End Sub

    Private Sub Listviewbooks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Listviewbooks.SelectedIndexChanged
        ' From here on, booksname is the table name every title and sentence query uses.
        booksname = Trim(Listviewbooks.FocusedItem.Text)
        Listviewbooks.Visible = False
        selectcourse()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        recordnext()
    End Sub
    ''' <summary>
    ''' recordno is advanced before it is checked. With recordcount 5, rows 0 to 4 are shown. The
    ''' next step announces the end and goes back before row 0.
    ''' </summary>
    Public Sub recordnext()
        recordno = recordno + 1
        If recordno >= recordcount Then
            VIKImain.RC.Voice.Speak("at the end of course", 1)
            recordno = -1
        Else
            TextBox1.Text = MycoursesDataSet.Tables(booksname).Rows(recordno).Item("english")
            TextBox2.Text = MycoursesDataSet.Tables(booksname).Rows(recordno).Item("chinese")
            ' stringcourse keeps a lowercased copy with punctuation turned into spaces. For
            ' example, "Hello, Tom." becomes "hello  tom", with two spaces where ", " stood,
            ' because only the ends are trimmed.
            stringcourse = Trim(LCase(Trim(Replace(Replace(Replace(Replace(Replace(MycoursesDataSet.Tables(booksname).Rows(recordno).Item("english"), ".", " "), ",", " "), "?", " "), "!", " "), "-", " "))))
            VIKImain.RC.Voice.Speak(MycoursesDataSet.Tables(booksname).Rows(recordno).Item("english"), 1)
        End If
    End Sub
    Public Sub recordpre()
        ' Mirrors recordnext, but decrements before the bounds check.
        recordno = recordno - 1
        ' Going back before row 0 announces the start, and the next step shows row 0.
        If recordno < 0 Then
            VIKImain.RC.Voice.Speak("at the begining of course", 1)
            recordno = -1
        Else
            TextBox1.Text = MycoursesDataSet.Tables(booksname).Rows(recordno).Item("english")
            TextBox2.Text = MycoursesDataSet.Tables(booksname).Rows(recordno).Item("chinese")
            stringcourse = Trim(LCase(Trim(Replace(Replace(Replace(Replace(Replace(MycoursesDataSet.Tables(booksname).Rows(recordno).Item("english"), ".", " "), ",", " "), "?", " "), "!", " "), "-", " "))))
            VIKImain.RC.Voice.Speak(MycoursesDataSet.Tables(booksname).Rows(recordno).Item("english"), 1)
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        recordpre()
    End Sub

    ''' <summary>
    ''' Marks which words of the expected sentence appear in the spoken text. Words are split on
    ''' single spaces, and each word found anywhere in spoken is kept as is. Any other word is wrapped
    ''' in 【】. Example: results("i like tea", "i like coffee") gives " i like 【tea】", with a leading
    ''' space.
    ''' </summary>
    Function results(ByVal sentence As String, ByVal spoken As String) As String
        ' Int16 limits the loop counter to 32767 words.
        Dim j As Int16
        Dim marked As String = ""
        Dim strs As String() = Split(sentence, " ")
        For j = 0 To UBound(strs)

            ' InStr returns 0 when the word is absent, and any other position counts as found. The
            ' test is substring-based, so "tea" is found inside "steam". An empty piece, from a
            ' double space, is always kept unmarked.
            If InStr(spoken, Replace(strs(j), " ", "")) Then
                marked = marked & " " & strs(j)
            Else
                marked = marked & " 【" & strs(j) & "】"
            End If
        Next
        strs = Nothing
        results = marked

    End Function
    ''' <summary>
    ''' Speaks whatever TextBox1 currently holds, which may be the last course sentence or a dialog
    ''' line.
    ''' </summary>
    Public Sub sayitagain()
        VIKImain.RC.Voice.Speak(TextBox1.Text, 1)
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call sayitagain()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The button's own caption serves as the toggle state. Entering this mode disables the
        ' other mode buttons, hides the English box and mutes the voice, and leaving restores
        ' volume 100. reset puts the caption back so the next click enters the mode again.
        If Button6.Text = "造句练习" Then
            Button6.Text = "返回"
            Button7.Enabled = False
            Button8.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            TextBox1.Visible = False
            VIKImain.RC.Voice.Volume = 0
        Else
            Button6.Text = "造句练习"
            Button7.Enabled = True
            Button8.Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
            TextBox1.Visible = True
            VIKImain.RC.Voice.Volume = 100
        End If
    End Sub
    Public Sub sentences()
        TextBox1.Visible = False
        TextBox2.Visible = True
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Toggles in the same way as Button6, but hides both text boxes and leaves the volume
        ' unchanged.
        If Button7.Text = "听力练习" Then
            Button7.Text = "返回"
            Button6.Enabled = False
            Button8.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            TextBox1.Visible = False
            TextBox2.Visible = False
        Else
            Button7.Text = "听力练习"
            Button6.Enabled = True
            Button8.Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
            TextBox1.Visible = True
            TextBox2.Visible = True
        End If
    End Sub
    Public Sub listen()
        TextBox1.Visible = False
        TextBox2.Visible = False
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Entering switches to statetype 6 and loads dialogs. Leaving only restores the buttons
        ' and does not change statetype back.
        If Button8.Text = "自由对话" Then
            Labfinal.Visible = False
            TextBox1.Text = ""
            TextBox2.Text = ""
            Button8.Text = "返回"
            Button6.Enabled = False
            Button7.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            statetype = 6
            speechdialogs()
        Else
            Labfinal.Visible = True
            Button8.Text = "自由对话"
            Button6.Enabled = True
            Button7.Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Enters dialog mode without touching the buttons: it shows both boxes, sets statetype 6 and
    ''' calls speechdialogs.
    ''' </summary>
    Public Sub freeconversa()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.Visible = True
        TextBox2.Visible = True
        statetype = 6
        speechdialogs()
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Situational()
    End Sub
    Public Sub Situational()
        ' Switches to conversation mode and empties every cached list and booksname. The next book
        ' or title request therefore queries the database again.
        statetype = 7
        Labfinal.Visible = False
        TextBox1.Text = ""
        TextBox2.Text = ""
        List1.Items.Clear()
        Listbooks.Items.Clear()
        Listviewbooks.Items.Clear()
        Listcourse.Items.Clear()
        listtitle.Items.Clear()
        booksname = ""
        recordcount = 0
        Panel1.Visible = False
        Panel2.Visible = True
        butconversa.Visible = True
        TextBox1.Visible = True
        TextBox2.Visible = True

    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        goodbye()

    End Sub

    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The background is read from an image folder beside the executable, and Image.FromFile
        ' keeps that file open while the image is in use.
        Me.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/image/blackboard.png")
        ' Grade 1 gets only the Paneltry layout, with the conversation controls hidden. Other
        ' users get Panel1 and Panel2 at fixed coordinates.
        If userinfor.mgrade = 1 Then
            Panel1.Visible = False
            Paneltry.Top = 469
            Paneltry.Left = 139
            Paneltry.Visible = True
            butconversa.Visible = False
            Panel2.Visible = False
            RadioButton1.Visible = False
            Button12.Visible = False
        Else
            Panel1.Top = 469
            Panel1.Left = 4
            Panel1.Visible = True
            Panel2.Top = 469
            Panel2.Left = 139
            Button12.Visible = True
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        vikistardy()
    End Sub
    Public Sub vikistardy()
        ' inforstring is set before ShowDialog, which blocks until the information form closes.
        inforstring = "vikistart"
        information.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns to course mode with statetype 4 and clears every cache and display, doing exactly
    ''' what goback does.
    ''' </summary>
    Private Sub butconversa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butconversa.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        textuserview.Text = ""
        Labfinal.Text = ""
        textuserview.Visible = False
        Labfinal.Visible = True
        List1.Items.Clear()
        Listbooks.Items.Clear()
        Listviewbooks.Items.Clear()
        Listcourse.Items.Clear()
        listtitle.Items.Clear()
        booksname = ""
        recordcount = 0
        Panel1.Visible = True
        Panel2.Visible = False
        statetype = 4
    End Sub
    Public Sub goback()
        TextBox1.Text = ""
        TextBox2.Text = ""
        textuserview.Text = ""
        Labfinal.Text = ""
        textuserview.Visible = False
        Labfinal.Visible = True
        List1.Items.Clear()
        Listbooks.Items.Clear()
        Listviewbooks.Items.Clear()
        Listcourse.Items.Clear()
        listtitle.Items.Clear()
        booksname = ""
        recordcount = 0
        Panel1.Visible = True
        Panel2.Visible = False
        statetype = 4
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        conversationbooks()
    End Sub
    ''' <summary>
    ''' Uses the same Listbooks cache as books, but a miss loads from the free table through
    ''' seletconverbooks.
    ''' </summary>
    Public Sub conversationbooks()
        Listviewbooks.Visible = False
        If Listbooks.Items.Count = 0 Then
            seletconverbooks()
        Else
            listviebooks()
        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        conversationcourse()
    End Sub

    Public Sub conversationcourse()
        If listtitle.Items.Count = 0 Then
            Listcourse.Visible = True
            selectcourse()
        Else
            Listcoursetitle()
        End If
    End Sub

    Private Sub Radspeecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radspeecha.Click
        VIKImain.speechcourse()
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        VIKImain.speechcourse()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        VIKImain.samplemodel()
    End Sub
    ''' <summary>
    ''' Inserts the two texts typed into the information form as a new human/viki pair in the speech
    ''' table. dialogsquery only sees the new pair after dialogs refills mydialogsdataset.
    ''' </summary>
    Public Sub Rememberit()
        Dim enstr As String
        Dim chnstr As String
        enstr = Replace(Trim(information.TextBox1.Text), "'", "''")
        chnstr = Replace(Trim(information.TextBox2.Text), "'", "''")
        ' The insert is refused only when both texts are empty, so a pair with one blank side is
        ' still stored.
        If enstr = "" And chnstr = "" Then
            MsgBox("没有可学习的数据,请输入英文数据")
        Else

            Dim MyUpCommand As New OleDbCommand("INSERT INTO speech (human, viki) VALUES ('" & enstr & "','" & chnstr & "')", MyConn)
            Try
                MyConn.Open()
            Catch ex As Exception
                MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据传输错误")
                Exit Sub
            End Try
            Try
                MyUpCommand.ExecuteNonQuery()
            Finally
                MyConn.Close()
                MyUpCommand.Dispose()
            End Try
            MsgBox("你教VIKI的她都学会了")
        End If
    End Sub

    ''' <summary>
    ''' Does the same as selectcourse but sets statetype 7 and shows the titles through
    ''' Listfreetitle.
    ''' </summary>
    Public Sub selectfreecourse()
        Dim i As Integer = 0
        statetype = 7
        Listcourse.Visible = True
        listtitle.Items.Clear()
        List1.Items.Clear()
        Application.DoEvents()
        Dim tempdataset As New DataSet
        Try
            MyDataAdapter = New OleDbDataAdapter("select title from " & booksname & " group by title", MyConn)
            MyDataAdapter.Fill(tempdataset, booksname)
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据接收错误")
            Exit Sub
        End Try
        VIKImain.pb2.Value = 0
        VIKImain.pb2.Maximum = Math.Max(0, tempdataset.Tables(booksname).Rows.Count - 1)
        For i = 0 To tempdataset.Tables(booksname).Rows.Count - 1
            listtitle.Items.Add(tempdataset.Tables(booksname).Rows(i).Item("title"))
            VIKImain.pb2.Value = i
        Next
        Listfreetitle()
    End Sub

    ''' <summary>
    ''' Loads the selected title for grade-1 users, filling List1 and textuserview with the human
    ''' column, then calls VIKImain.speechcourse.
    ''' </summary>
    Public Sub freecourse()
        Application.DoEvents()
        Dim ltitlestr As String
        Dim i As Integer
        List1.Items.Clear()
        textuserview.Text = ""
        ltitlestr = Replace(Trim(Me.Text), "'", "''")
        i = 0
        Listcourse.Items.Clear()
        MyspeechDataSet.Clear()
        Try
            MyDataAdapter = New OleDbDataAdapter("select * from " & booksname & " where title= '" & ltitlestr & "'", MyConn)
            MyDataAdapter.Fill(MyspeechDataSet, booksname)
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据传输错误")
            Exit Sub
        End Try
        VIKImain.pb2.Value = 0
        Listcourse.Visible = True
        ' The maximum here is the row count itself, while Value only reaches count minus 1.
        VIKImain.pb2.Maximum = MyspeechDataSet.Tables(booksname).Rows.Count
        For i = 0 To MyspeechDataSet.Tables(booksname).Rows.Count - 1
            List1.Items.Add(MyspeechDataSet.Tables(booksname).Rows(i).Item("human"))
            VIKImain.pb2.Value = i
            textuserview.Text = textuserview.Text & Chr(13) & Chr(10) & MyspeechDataSet.Tables(booksname).Rows(i).Item("human")
        Next
        Me.Listcourse.Visible = False
        VIKImain.speechcourse()
    End Sub



    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        List1.Items.Clear()
        Listviewbooks.Visible = False
        ' booksname is set to a fixed table name, so the title query below reads that table.
        booksname = "基础对话"
        textuserview.Visible = False
        Labfinal.Visible = False
        statetype = 7
        ' The titles are queried only when listtitle is empty; otherwise the ones it already holds
        ' are shown.
        If listtitle.Items.Count = 0 Then
            Listcourse.Visible = True
            selectfreecourse()
        Else
            Listfreetitle()
        End If
    End Sub
    Private Sub Listfreetitle()
        Dim i As Integer = 0
        Listcourse.Items.Clear()
        Listcourse.Visible = True
        For i = 0 To listtitle.Items.Count - 1
            Listcourse.Items.Add(listtitle.Items(i), 0)
        Next
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        inforstring = "vikistart"
        information.ShowDialog()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        goodbye()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        List1.Items.Clear()
        textuserview.Text = ""
        textuserview.Visible = False
        speechdialogs()
    End Sub
    ''' <summary>
    ''' Sets the caption and loads the dialog table only when Listdialogs is empty; otherwise it
    ''' goes straight to VIKImain.speechcourse.
    ''' </summary>
    Private Sub speechdialogs()
        Listviewbooks.Visible = False
        Listcourse.Visible = False
        Me.Text = "进入自由对话模式"
        If Listdialogs.Items.Count = 0 Then
            dialogs()
        Else
            VIKImain.speechcourse()
        End If
    End Sub
    ''' <summary>
    ''' Loads the whole speech table into mydialogsdataset after clearing it, lists every human line
    ''' in List1 and sets statetype 6.
    ''' </summary>
    Public Sub dialogs()
        Application.DoEvents()
        statetype = 6
        Dim i As Integer = 0
        mydialogsdataset.Clear()
        Try
            MyDataAdapter = New OleDbDataAdapter("select * from speech", MyConn)
            MyDataAdapter.Fill(mydialogsdataset, "speech")
        Catch ex As Exception
            MsgBox("服务器连接超时", MsgBoxStyle.OkOnly, "数据传输错误")
            Exit Sub
        End Try
        For i = 0 To mydialogsdataset.Tables("speech").Rows.Count - 1
            List1.Items.Add(mydialogsdataset.Tables("speech").Rows(i).Item("human"))
        Next
        VIKImain.speechcourse()
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        VIKImain.mydialogs()

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox(statetype)
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        VIKImain.samplemodel()

    End Sub

    Private Sub Radspeechb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radspeechb.Click
        VIKImain.samplemodel()
    End Sub

    Private Sub textuserview_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles textuserview.MouseDown
        ' Clearing the selection on each mouse press keeps the lesson text from staying
        ' highlighted.
        textuserview.SelectionLength = 0
    End Sub
    ''' <summary>
    ''' Restores both practice captions to the exact literals Button6_Click and Button7_Click
    ''' compare against, and re-enables every mode button.
    ''' </summary>
    Public Sub reset()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.Visible = True
        TextBox2.Visible = True
        Labfinal.Text = ""
        Labfinal.Visible = True
        Button6.Text = "造句练习"
        Button7.Text = "听力练习"
        Listviewbooks.Items.Clear()
        Listviewbooks.Visible = False
        Listcourse.Items.Clear()
        Listcourse.Visible = False
        textuserview.Text = ""
        textuserview.Visible = False
        Button6.Enabled = True
        Button7.Enabled = True
        Button8.Enabled = True
        Button9.Enabled = True
        Button10.Enabled = True
    End Sub

    Public Sub training()
        ' The label is also reached on normal completion, so the Err.Number test is what separates
        ' a failure from success.
        On Error GoTo errHandler1
        With VIKImain.RC.Recognizer
            .DisplayUI(Me.Handle.ToInt32, "开始语音特征数据训练", "UserTraining", "")
        End With
errHandler1:
        If Err.Number <> 0 Then
            ShowErrMsg()
        End If
    End Sub
    ''' <summary>
    ''' Shows the pending error's description and number, then End terminates the whole application.
    ''' </summary>
    Private Sub ShowErrMsg()
        Dim sMsg As String
        sMsg = "Desc: " & Err.Description & vbCrLf
        sMsg = sMsg & "Err #: " & Err.Number
        MsgBox(sMsg, vbExclamation, "Run-Time Error")
        End
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        training()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        training()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged

    End Sub

End Class

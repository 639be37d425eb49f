Imports System.Data.OleDb

''' <summary>
''' One form for four jobs, told apart by inforstring: updateinfor (a first login completes the card),
''' reguser (a new card), usersays (a complaint) and vikistart (a pair for VIKI to learn).
''' </summary>
Public Class information

    ''' <summary>
    ''' Each time the form is shown, it relabels and clears the boxes for inforstring's job:
    ''' vikistart shows two boxes, usersays one, updateinfor four, and anything else, reguser
    ''' included, all six. Hiding the form changes nothing.
    ''' </summary>
    Private Sub information_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        Dim fields As Integer
        Label1.Text = "姓名" : Label2.Text = "邮箱"
        Select Case inforstring
            Case "vikistart"
                Label1.Text = "我说" : Label2.Text = "VIKI答" : fields = 2
            Case "usersays"
                Label1.Text = "说几句" : fields = 1
            Case "updateinfor"
                fields = 4
            Case Else
                fields = 6
        End Select
        Dim labels() As Label = {Label1, Label2, Label3, Label4, Label5, Label6}
        Dim boxes() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6}
        ' Boxes are shown by index, so with fields = 4, Label1 to Label4 and TextBox1 to TextBox4
        ' stay visible while 5 and 6 hide.
        For i = 0 To 5
            labels(i).Visible = i < fields
            boxes(i).Visible = i < fields
            ' Every box is cleared, hidden ones too, so no value typed for an earlier job reaches
            ' OK_Click.
            boxes(i).Text = ""
        Next
    End Sub

    ''' <summary>
    ''' The first four boxes are read for every job, and usersays stores the first as the complaint.
    ''' When save fails, the form stays open with what was typed.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim name As String = Trim(TextBox1.Text)
        Dim email As String = Trim(TextBox2.Text)
        Dim phone As String = Trim(TextBox3.Text)
        Dim qqno As String = Trim(TextBox4.Text)
        Select Case inforstring
            Case "vikistart"
                main.Rememberit()
                Me.Close()
            Case "usersays"
                If save("insert into usersays (says) values (?)", name) Then
                    MsgBox("谢谢你的意见", , "viki") : Me.Close()
                End If
            Case "updateinfor"
                ' The card in memory changes only after the database accepts the update, so a
                ' refused update leaves userinfor as it was.
                If save("update cards set name=?, email=?, phone=?, qqno=? where cardID=?", name, email, phone, qqno, userinfor.mcardID) Then
                    userinfor.musername = name : userinfor.memail = email : Me.Close()
                End If
            Case "reguser"
                ' Card number and password are both required. The password is stored as the MD5
                ' hex from getMD5Hash, with grade 1 and zero logins and experience.
                If Trim(TextBox5.Text) = "" Or Trim(TextBox6.Text) = "" Then
                    MsgBox("请输入卡号和密码", vbInformation, "viki")
                ElseIf save("insert into cards (cardID, cardpass, gread, name, email, phone, qqno, logntimes, experience) values (?, ?, 1, ?, ?, ?, ?, 0, 0)",
                            Trim(TextBox5.Text), getMD5Hash(Trim(TextBox6.Text)), name, email, phone, qqno) Then
                    MsgBox("注册成功", , "viki") : Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>Runs the SQL with the values bound in order; a refusal by the server is shown.</summary>
    Private Function save(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        ' Each call opens its own connection, and Finally closes it whether or not the command
        ' ran. Only OleDbException is caught and shown, so any other failure reaches the click
        ' handler.
        Dim connection As New OleDbConnection(ConnStr)
        Dim command As New OleDbCommand(sql, connection)
        For Each value In values
            ' OleDb binds values to the ? markers by position, not by name, so the values must
            ' follow the markers' order in the SQL.
            command.Parameters.AddWithValue("?", value)
        Next
        Try
            connection.Open()
            command.ExecuteNonQuery()
            Return True
        Catch ex As OleDbException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "viki")
            Return False
        Finally
            connection.Close()
        End Try
    End Function

    Private Sub Butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butcancel.Click
        Me.Close()
    End Sub
End Class

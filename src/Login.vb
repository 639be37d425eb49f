Imports System.Security.Principal


Public Class Login

    ''' <summary>
    ''' Shows the connecting state and closes the server panel. It then authenticates the typed
    ''' credentials through My.User, and only on success hides this form and opens VIKImain.
    ''' </summary>
    Sub logon()
        Me.Panel1.Visible = False
        Me.Labconnecting.Visible = True

        If Me.LinkLabel1.Text = "返回" Then
            Me.panserver.Visible = False
            Me.LinkLabel1.Text = "服务器"
        End If

        Dim p As New IPrincipal(Me.UsernameTextBox.Text, Me.PasswordTextBox.Text)
        My.User.CurrentPrincipal = p

        ' On failure the method returns with Panel1 still hidden and the connecting label still
        ' shown.
        If My.User.IsAuthenticated = False Then

            Exit Sub
        End If

        Me.Visible = False
        VIKImain.Show()

    End Sub

    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors in this handler do not stop the form from loading, because execution continues
        ' with the next statement. A missing server.dat or data.dat therefore still leaves the
        ' form usable.
        On Error Resume Next
        Me.BackgroundImage = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath + "/image/back2.png")
        Dim serverfile As String = My.Application.Info.DirectoryPath + "\server.dat"
        ' Each line of server.dat becomes one server choice in the list.
        FileOpen(1, serverfile, OpenMode.Input)
        Dim serverline As String
        While Not EOF(1)
            serverline = LineInput(1)
            Me.serverip.Items.Add(serverline)
        End While
        FileClose(1)
        ' Selecting index 0 raises serverip_SelectedIndexChanged, so the first listed server sets
        ' the initial connection string.
        Me.serverip.SelectedIndex = 0

        Dim datafile As String = My.Application.Info.DirectoryPath + "\data.dat"
        Dim databytes() As Byte = System.IO.File.ReadAllBytes(datafile)
        Dim checksum As Byte = 0

        ' The last byte of data.dat must equal the XOR of all bytes before it. The check runs over
        ' the scrambled bytes, exactly as OK_Click writes them, and on a mismatch the saved login
        ' is ignored.
        For i = 0 To databytes.Length - 2

            checksum = checksum Xor databytes(i)
        Next
        If checksum <> databytes(databytes.Length - 1) Then

            Exit Sub

        End If

        Dim bytelist As New List(Of Byte)


        ' Undoes OK_Click's scrambling, since XOR is its own inverse and the key depends only on
        ' position. For example, index 0 (even) uses 161, index 1 uses 103, and index 3 (odd and a
        ' multiple of 3) uses 130.
        For i = 0 To databytes.Length - 2

            If i Mod 2 = 0 Then
                databytes(i) = databytes(i) Xor 161
            Else
                If i Mod 3 = 0 Then
                    databytes(i) = databytes(i) Xor 130
                Else
                    databytes(i) = databytes(i) Xor 103
                End If

            End If

            bytelist.Add(databytes(i))

        Next

        ' Code page 936 must match the encoding OK_Click used to write the bytes.
        Dim datastring As String = System.Text.Encoding.GetEncoding(936).GetString(bytelist.ToArray())

        Dim fields() As String = datastring.Split(Chr(0))

        ' The fields are name, password, remember flag and autologon flag, and a flag of 1 means
        ' the box was checked when saved.
        If Val(fields(2)) <> 1 Then

            Me.UsernameTextBox.Text = ""
            Me.PasswordTextBox.Text = ""

        Else
            Me.chremberit.CheckState = Val(fields(2))
            Me.UsernameTextBox.Text = fields(0)
            Me.PasswordTextBox.Text = fields(1)


            ' The autologon box is restored only when the remember flag is also set.
            If Val(fields(3)) <> 1 Then
                Exit Sub
            End If

            Me.chautologn.CheckState = Val(fields(3))

        End If

    End Sub

    Private Sub serverip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles serverip.SelectedIndexChanged
        nettest.serverid = CStr(Me.serverip.SelectedItem)
        ' Every selection rebuilds the shared connection string with the chosen server as its data
        ' source.
        nettest.ConnStr = "Provider=SQLOLEDB.1;Password=<password>;User ID=speechasr;Initial Catalog=sqlspeechasr;Data Source=" & nettest.serverid & ";timeout=10"
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link text doubles as the toggle state of the server panel, and logon resets it the
        ' same way.
        If Me.LinkLabel1.Text = "服务器" Then
            Me.panserver.Visible = True
            Me.LinkLabel1.Text = "返回"
        Else
            Me.panserver.Visible = False
            Me.LinkLabel1.Text = "服务器"
        End If
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim namestr As String = UsernameTextBox.Text.Trim
        Dim pwdstr As String = PasswordTextBox.Text.Trim
        ' Assigning CheckState to a String stores its numeric value, so Checked becomes "1", which
        ' Login_Load reads back with Val.
        Dim autologstr As String = chautologn.CheckState
        Dim rememberstr As String = chremberit.CheckState

        ' Chr(0) separates the four fields, and Login_Load splits on the same character in the
        ' same order.
        Dim datastring As String = namestr & Chr(0) & pwdstr & Chr(0) & rememberstr & Chr(0) & autologstr

        Dim databytes() As Byte = System.Text.Encoding.GetEncoding(936).GetBytes(datastring)
        Dim bytelist As New List(Of Byte)
     
        ' Uses the same position-based XOR keys as Login_Load, so the file round-trips.
        For i = 0 To databytes.Length - 1

            If i Mod 2 = 0 Then
                databytes(i) = databytes(i) Xor 161
            Else
                If i Mod 3 = 0 Then
                    databytes(i) = databytes(i) Xor 130
                Else
                    databytes(i) = databytes(i) Xor 103
                End If

            End If
            bytelist.Add(databytes(i))

        Next

        ' The checksum is taken over the already scrambled bytes and appended last, which is what
        ' Login_Load verifies before decoding.
        Dim checksum As Byte = 0
        For Each i As Byte In bytelist

            checksum = checksum Xor i

        Next

        bytelist.Add(checksum)

        ' The credentials are saved on every OK click, before logon runs, whether or not
        ' authentication then succeeds.
        System.IO.File.WriteAllBytes(My.Application.Info.DirectoryPath + "\data.dat", bytelist.ToArray)

        logon()

    End Sub

    Private Sub Butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butcancel.Click
        Me.Close()
    End Sub

    Private Sub reguser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reguser.Click
        information.Text = "新用户注册"
        ' inforstring is set before Show so the shared value is in place when the information form
        ' opens, and usersays_LinkClicked follows the same pattern.
        nettest.inforstring = "reguser"
        information.Show()
    End Sub

    Private Sub Login_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Sending the window-move system command on mouse down lets the user drag the form from
        ' any point on its surface.
        nettest.ReleaseCapture()
        nettest.SendMessage(Me.Handle, &H112& _
            , &HF012&, 0)
    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.Close()

    End Sub

 
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Starts the browser from a fixed install path with a fixed address.
        Shell("c:\Program Files\Internet Explorer\IEXPLORE.exe " & " http://www.vendor.example")
    End Sub

    Private Sub usersays_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles usersays.LinkClicked
        nettest.inforstring = "usersays"
        information.Show()
       
    End Sub
End Class

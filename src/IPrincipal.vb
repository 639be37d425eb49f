Imports System.Data
Imports System.Data.OleDb
Imports System.Security.Principal

Public Class IPrincipal
    Implements System.Security.Principal.IPrincipal

    ''' <summary>
    ''' One connection, built in the constructor from nettest.ConnStr, serves both the lookup fill
    ''' and the logntimes update in lognin.
    ''' </summary>
    Dim WithEvents MyConn As OleDbConnection
    Dim WithEvents MyDataAdapter As OleDbDataAdapter
    Dim MyDataset As DataSet
    Private identityValue As System.Security.Principal.IIdentity
    ''' <summary>
    ''' The first identity built here is replaced in every branch. Only when nettest.nettests and
    ''' nettest.ShowOleDbException are both True does lognin run; otherwise the identity gets an
    ''' empty name and password.
    ''' </summary>
    Sub New(ByVal name As String, ByVal password As String)
        MyConn = New OleDbConnection(nettest.ConnStr)
        MyDataset = New DataSet
        identityValue = New IIdentity(name, password)
        If nettest.nettests = True Then
            If nettest.ShowOleDbException = True Then
                lognin()
                ' lognin returns nothing and reads the Login form rather than these arguments, so
                ' this identity pairs the constructor's name with the MD5 hash of its password,
                ' whatever lognin found.
                identityValue = New IIdentity(name, nettest.getMD5Hash(password))
            Else
                identityValue = New IIdentity("", "")
            End If
        Else
            identityValue = New IIdentity("", "")
        End If

    End Sub
#Region "private 方法部分"
    ''' <summary>
    ''' The outcome is reported only through the Login form, message boxes and the fields of
    ''' nettest.userinfor; on success it also raises the stored logntimes by one.
    ''' </summary>
    Private Sub lognin()
        My.Application.DoEvents()

        Dim username As String
        Dim passwordhash As String
        username = Trim(My.Forms.Login.UsernameTextBox.Text)
        passwordhash = nettest.getMD5Hash(Trim(My.Forms.Login.PasswordTextBox.Text))
        ' Both fields are checked after trimming, so a password of only spaces counts as empty and
        ' no query is sent.
        If username = "" Or Trim(My.Forms.Login.PasswordTextBox.Text) = "" Then
            MsgBox("请输入卡号和密码", vbInformation, "viki")
            My.Forms.Login.Panel1.Visible = True : My.Forms.Login.Labconnecting.Visible = False

            Exit Sub
        End If
        Try
            ' OleDb binds "?" markers by position, not by name, so the two AddWithValue calls must
            ' stay in this order.
            MyDataAdapter = New OleDbDataAdapter("select * from cards where cardID=? AND cardpass=?", MyConn)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("@cardID", username)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("@cardpass", If(passwordhash, ""))
            ' Fill opens and closes MyConn itself, so the connection is closed again when the row
            ' checks below run.
            MyDataAdapter.Fill(MyDataset, "cards")

        Catch ex As Exception
            MsgBox("服务器连接超时", , "服务器连接错误")
            Exit Sub
        End Try
        
        Dim datacount As Integer
        datacount = MyDataset.Tables("cards").Rows.Count
        If datacount <= 0 Then

            My.Forms.Login.Text = "没有相关的卡号" : My.Forms.Login.Panel1.Visible = True : My.Forms.Login.Labconnecting.Visible = False

        Else
            ' Only the first returned row is used; its stored cardID and cardpass must match the
            ' typed card number and the hash.
            If MyDataset.Tables("cards").Rows(0).Item("cardID") = username And MyDataset.Tables("cards").Rows(0).Item("cardpass") = passwordhash Then

                ' Each column is copied only when it is not DBNull, so a null column leaves the
                ' matching userinfor field as it was.
                If IsDBNull(MyDataset.Tables("cards").Rows(0).Item("cardID")) = True Then
                Else : nettest.userinfor.mcardID = CStr(MyDataset.Tables("cards").Rows(0).Item("cardID"))
                End If
                If IsDBNull(MyDataset.Tables("cards").Rows(0).Item("cardpass")) = True Then
                Else : nettest.userinfor.mcardpass = CStr(MyDataset.Tables("cards").Rows(0).Item("cardpass"))
                End If
                If IsDBNull(MyDataset.Tables("cards").Rows(0).Item("gread")) = True Then
                Else : nettest.userinfor.mgrade = CInt(MyDataset.Tables("cards").Rows(0).Item("gread"))
                End If

                ' If any of name, email, phone or qqno is null, the information dialog opens
                ' modally and lognin waits until it closes; otherwise only name and email are
                ' copied, never phone or qqno.
                If IsDBNull(MyDataset.Tables("cards").Rows(0).Item("name")) = True Or IsDBNull(MyDataset.Tables("cards").Rows(0).Item("email")) = True _
                    Or IsDBNull(MyDataset.Tables("cards").Rows(0).Item("phone")) = True Or IsDBNull(MyDataset.Tables("cards").Rows(0).Item("qqno")) = True Then
                    nettest.inforstring = "updateinfor"
                    My.Forms.information.Text = "第一次登陆请完善信息" : My.Forms.information.ShowDialog()
                Else
                    nettest.userinfor.musername = CStr(MyDataset.Tables("cards").Rows(0).Item("name"))
                    nettest.userinfor.memail = CStr(MyDataset.Tables("cards").Rows(0).Item("email"))
                End If


                If IsDBNull(MyDataset.Tables("cards").Rows(0).Item("logntimes")) = True Then
                Else
                    nettest.userinfor.logntimes = CInt(MyDataset.Tables("cards").Rows(0).Item("logntimes"))
                End If
                If IsDBNull(MyDataset.Tables("cards").Rows(0).Item("experience")) = True Then
                Else
                    nettest.userinfor.mexperience = CInt(MyDataset.Tables("cards").Rows(0).Item("experience"))
                End If
                Try

                    ' Unlike Fill, ExecuteNonQuery needs an open connection, so MyConn is opened
                    ' here.
                    MyConn.Open()
                Catch ex As Exception
                    MsgBox("服务器连接超时", , "服务器连接错误") : MyConn.Close()
                    Exit Sub
                End Try
                ' The new count comes from the value just read: a stored logntimes of 4 writes 5.
                ' If that column was null, the earlier userinfor.logntimes value plus one is
                ' written.
                Dim SQLcmd As New OleDbCommand("update cards set logntimes=" & CStr(nettest.userinfor.logntimes + 1) & " where cardID=?", MyConn)
                SQLcmd.Parameters.AddWithValue("@cardID", If(nettest.userinfor.mcardID, ""))

                Try
                    SQLcmd.ExecuteNonQuery()
                Finally
                    ' Finally closes the connection and disposes the command even if the update
                    ' throws.
                    MyConn.Close()
                    SQLcmd.Dispose()
                End Try

            Else
                My.Forms.Login.Text = "请检查卡号或密码是否输入正确"
            End If

        End If


    End Sub
#End Region


#Region "公用部分"
    Public ReadOnly Property Identity() As System.Security.Principal.IIdentity Implements System.Security.Principal.IPrincipal.Identity
        Get
            Return identityValue
        End Get
    End Property

    Public Function IsInRole(ByVal role As String) As Boolean Implements System.Security.Principal.IPrincipal.IsInRole
        ' Membership is granted only to a role string equal to the card ID stored during lognin.
        ' This is a case-sensitive comparison, and it is False while mcardID is Nothing.
        If role.Equals(nettest.userinfor.mcardID) Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region


End Class

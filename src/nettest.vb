Imports System.Data.OleDb

''' <summary>
''' What the forms share: the chosen server and its connection string, the logged-in card, and the
''' state of the voice commands.
''' </summary>
Public Module nettest
    Public ConnStr As String
    Public serverid As String
    ''' <summary>What the information form is opened for: updateinfor, reguser, usersays or vikistart.</summary>
    Public inforstring As String
    ''' <summary>The book table that lessons are read from.</summary>
    Public booksname As String
    ''' <summary>The sentence being practised, as main.results compares it.</summary>
    Public stringcourse As String
    ''' <summary>0 while the welcome window listens, 1 while main does.</summary>
    Public window As Integer
    ''' <summary>4 lessons, 6 free conversation, 7 situational dialogues; 0 at the welcome level.</summary>
    Public statetype As Integer
    Public userinfor As New cardinformation

    Public Class cardinformation
        Public mcardID As String = ""
        Public mcardpass As String = ""
        Public mgrade As Integer
        Public musername As String = ""
        Public memail As String = ""
        Public logntimes As Integer
        Public mexperience As Integer
    End Class

    ''' <summary>user32's ReleaseCapture and SendMessage, handed on to the stand-in in stubs/user32.</summary>
    Public Function ReleaseCapture() As Boolean
        Return user32.ReleaseCapture()
    End Function

    Public Function SendMessage(ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Return user32.SendMessage(hwnd, wMsg, wParam, lParam)
    End Function

    ''' <summary>The MD5 of the text in 32 lowercase hex digits, as cards.cardpass holds passwords.</summary>
    Public Function getMD5Hash(ByVal text As String) As String
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Return String.Concat(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text)).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>Whether the chosen server answers on the network; the user is told when it does not.</summary>
    Public Function nettests() As Boolean
        Try
            nettests = My.Computer.Network.Ping(serverid, 3000)
        Catch ex As Exception
            nettests = False
        End Try
        If Not nettests Then MsgBox("服务器 " & serverid & " 没有响应", MsgBoxStyle.Exclamation, "服务器连接错误")
    End Function

    ''' <summary>Whether a connection opens on ConnStr; else the OleDbException's message is shown.</summary>
    Public Function ShowOleDbException() As Boolean
        Dim connection As New OleDbConnection(ConnStr)
        Try
            connection.Open()
            connection.Close()
            Return True
        Catch ex As OleDbException
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "服务器连接错误")
            Return False
        End Try
    End Function
End Module

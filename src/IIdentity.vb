''' <summary>
''' The identity of a login: authenticated, under the card number, only when the name and the hashed
''' password are those of the card that IPrincipal.lognin has loaded into userinfor.
''' </summary>
Public Class IIdentity
    Implements System.Security.Principal.IIdentity

    Private ReadOnly nameValue As String = ""
    Private ReadOnly authenticated As Boolean

    Sub New(ByVal name As String, ByVal password As String)
        authenticated = Trim(name) <> "" AndAlso Trim(name) = nettest.userinfor.mcardID AndAlso password = nettest.userinfor.mcardpass
        If authenticated Then nameValue = Trim(name)
    End Sub

    Public ReadOnly Property AuthenticationType() As String Implements System.Security.Principal.IIdentity.AuthenticationType
        Get
            Return "cards"
        End Get
    End Property

    Public ReadOnly Property IsAuthenticated() As Boolean Implements System.Security.Principal.IIdentity.IsAuthenticated
        Get
            Return authenticated
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements System.Security.Principal.IIdentity.Name
        Get
            Return nameValue
        End Get
    End Property
End Class

' Stand-in for System.Data.OleDb to SQL Server, which Mono does not implement and these machines
' cannot reach: the OleDb classes that lorvorio calls, handing on to MariaDB through MySqlConnector.
' Compiled into lorvorio, where they take the place of System.Data's own.
Imports System.Data.Common
Imports MySqlConnector

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As MySqlConnection
        Public Event StateChange As StateChangeEventHandler

        ''' <summary>
        ''' Data Source is the server, Initial Catalog the database, User ID and Password the
        ''' account, timeout the connect timeout; Provider means nothing here.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim given As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim target As New MySqlConnectionStringBuilder With {.CharacterSet = "utf8mb4"}
            Dim value As Object = Nothing
            If given.TryGetValue("Data Source", value) Then target.Server = CStr(value)
            If given.TryGetValue("Initial Catalog", value) Then target.Database = CStr(value)
            If given.TryGetValue("User ID", value) Then target.UserID = CStr(value)
            If given.TryGetValue("Password", value) Then target.Password = CStr(value)
            If given.TryGetValue("timeout", value) Then target.ConnectionTimeout = CUInt(value)
            Connection = New MySqlConnection(target.ConnectionString)
            AddHandler Connection.StateChange, Sub(sender, e) RaiseEvent StateChange(Me, e)
        End Sub

        ''' <summary>Opens the session with SQL Server's reading of string literals: no backslash escapes.</summary>
        Public Sub Open()
            Try
                Connection.Open()
                Call New MySqlCommand("SET SESSION sql_mode = CONCAT(@@sql_mode, ',NO_BACKSLASH_ESCAPES')", Connection).ExecuteNonQuery()
            Catch ex As MySqlException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>The name is not used: ? markers are bound in the order the values are added.</summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Inherits System.ComponentModel.Component
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Try
                Return Prepared().ExecuteNonQuery()
            Catch ex As MySqlException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Friend Function Prepared() As MySqlCommand
            Dim command As New MySqlCommand(CommandText, Connection.Connection)
            For Each value In Parameters.Values
                command.Parameters.Add(New MySqlParameter With {.Value = value})
            Next
            Return command
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>Opens the connection for the query when it is closed, and closes it again.</summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim connection As OleDbConnection = SelectCommand.Connection
            Dim opens As Boolean = connection.Connection.State <> ConnectionState.Open
            If opens Then connection.Open()
            Try
                Return New MySqlDataAdapter(SelectCommand.Prepared()).Fill(dataSet, srcTable)
            Catch ex As MySqlException
                Throw New OleDbException(ex.Message, ex)
            Finally
                If opens Then connection.Close()
            End Try
        End Function
    End Class

    Public Class OleDbException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace

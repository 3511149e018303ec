' Stand-in for MySQLDriverCS (the MySQL driver 011_test was written against; no registry serves it).
' Only the members 011 calls, handed on to MySqlConnector (NuGet) and a real MySQL/MariaDB server.
' The connection always talks utf8mb4 (the server converts to each column's charset), so a "SET NAMES ..." that the
' program sends for the old driver's byte encoding is kept by the driver and not passed on.
Namespace MySQLDriverCS

    ''' <summary>Builds a connection string from host, database, user, password and port.</summary>
    Public Class MySQLConnectionString
        Private ReadOnly cs As String

        Public Sub New(ByVal host As String, ByVal database As String, ByVal user As String, ByVal password As String, ByVal port As Integer)
            Dim b As New MySqlConnector.MySqlConnectionStringBuilder()
            b.Server = host
            b.Database = database
            b.UserID = user
            b.Password = password
            b.Port = CUInt(port)
            b.Pooling = False
            cs = b.ConnectionString
        End Sub

        Public ReadOnly Property AsString As String
            Get
                Return cs
            End Get
        End Property
    End Class

    Public Class MySQLConnection
        Implements IDisposable
        Friend ReadOnly Inner As MySqlConnector.MySqlConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New MySqlConnector.MySqlConnection(connectionString)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class MySQLCommand
        Implements IDisposable
        Private ReadOnly cmd As New MySqlConnector.MySqlCommand()
        Private conn As MySQLConnection

        Public Property Connection As MySQLConnection
            Get
                Return conn
            End Get
            Set(ByVal value As MySQLConnection)
                conn = value
                cmd.Connection = If(value Is Nothing, Nothing, value.Inner)
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return cmd.CommandText
            End Get
            Set(ByVal value As String)
                cmd.CommandText = value
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            ' A command text that begins with SET NAMES returns 0 here without ever reaching the
            ' server, whereas the real driver sends every command text it is given to the server.
            If Text.RegularExpressions.Regex.IsMatch(cmd.CommandText, "^\s*set\s+names\b", Text.RegularExpressions.RegexOptions.IgnoreCase) Then Return 0
            Return cmd.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As MySQLDataReader
            Return New MySQLDataReader(cmd.ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            cmd.Dispose()
        End Sub
    End Class

    Public Class MySQLDataReader
        Implements IDisposable
        Private ReadOnly dr As MySqlConnector.MySqlDataReader

        Friend Sub New(ByVal reader As MySqlConnector.MySqlDataReader)
            dr = reader
        End Sub

        Public Function Read() As Boolean
            Return dr.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return dr.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return dr.GetValue(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return dr.GetValue(dr.GetOrdinal(name))
            End Get
        End Property

        Public Sub Close()
            dr.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            dr.Dispose()
        End Sub
    End Class

End Namespace

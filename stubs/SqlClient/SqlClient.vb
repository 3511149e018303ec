' Stand-in for SQL Server's client (System.Data.SqlClient): no SQL Server runs here, so a database is an SQLite file "<Database>.mdf" in the folder the appSetting "SqlDataDir" names (default: the program folder); it never connects anywhere and opens only files that exist.
' Usage: compile it with stubs/OleDb, whose SQLite wiring it uses: <Compile Include="..\..\stubs\SqlClient\*.vb" LinkBase="stubs\SqlClient" /> beside the OleDb lines, plus <Reference Include="System.Configuration" />.
'   Import items it needs: those of stubs/OleDb.
' SQL Server's SQL as written: select top N, @name parameters bound by name, full-text CONTAINS(column, @p) as a plain
' substring match; GetSchema("tables"/"columns") as SqlClient lays them out.

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Implements IDisposable

        Friend ReadOnly Jet As New Global.System.Data.OleDb.OleDbConnection()
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' The value of "Database=" (or "Initial Catalog=") in the connection string.
        Public ReadOnly Property Database As String
            Get
                For Each part As String In ("" & ConnectionString).Split(";"c)
                    Dim i As Integer = part.IndexOf("="c)
                    If i > 0 Then
                        Dim k As String = part.Substring(0, i).Trim()
                        If k.Equals("Database", StringComparison.OrdinalIgnoreCase) OrElse k.Equals("Initial Catalog", StringComparison.OrdinalIgnoreCase) Then Return part.Substring(i + 1).Trim()
                    End If
                Next
                Return ""
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Jet.State
            End Get
        End Property

        Public Sub Open()
            ' An already open connection returns quietly here, while SqlConnection.Open throws an
            ' InvalidOperationException.
            If Jet.State = ConnectionState.Open Then Return
            Dim dir As String = Global.System.Configuration.ConfigurationManager.AppSettings("SqlDataDir")
            If String.IsNullOrEmpty(dir) Then dir = Global.System.Windows.Forms.Application.StartupPath
            Dim file As String = IO.Path.Combine(dir.Replace("\", IO.Path.DirectorySeparatorChar), Database & ".mdf")
            If Database = "" OrElse Not IO.File.Exists(file) Then
                ' SqlClient raises this login failure as a SqlException; here it is an
                ' InvalidOperationException.
                Throw New InvalidOperationException("Cannot open database """ & Database & """ requested by the login. The login failed.")
            End If
            Jet.ConnectionString = "Data Source=" & file
            Jet.Open()
        End Sub

        Public Sub Close()
            Jet.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function GetSchema(ByVal collectionName As String) As DataTable
            Return GetSchema(collectionName, New String() {})
        End Function

        ' "tables": TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE; "columns": TABLE_CATALOG, TABLE_SCHEMA,
        ' TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION, DATA_TYPE; restriction 2 is the table name.
        Public Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            Dim table As String = Nothing
            If restrictionValues IsNot Nothing AndAlso restrictionValues.Length > 2 Then table = restrictionValues(2)
            Dim dt As New DataTable(collectionName)
            For Each c As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME"}
                dt.Columns.Add(c)
            Next
            Dim inner As SqliteConnection = Jet.Inner()
            Dim names As New List(Of String)
            SyncLock Jet.SyncRoot
                Using cmd As SqliteCommand = inner.CreateCommand()
                    cmd.CommandText = "select name from sqlite_master where type='table' and name not like 'sqlite_%' order by name"
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            names.Add(r.GetString(0))
                        End While
                    End Using
                End Using
                If collectionName.Equals("tables", StringComparison.OrdinalIgnoreCase) Then
                    dt.Columns.Add("TABLE_TYPE")
                    For Each n As String In names
                        If table Is Nothing OrElse n.Equals(table, StringComparison.OrdinalIgnoreCase) Then dt.Rows.Add(Database, "dbo", n, "BASE TABLE")
                    Next
                ElseIf collectionName.Equals("columns", StringComparison.OrdinalIgnoreCase) Then
                    dt.Columns.Add("COLUMN_NAME")
                    dt.Columns.Add("ORDINAL_POSITION", GetType(Integer))
                    dt.Columns.Add("DATA_TYPE")
                    For Each n As String In names
                        If table IsNot Nothing AndAlso Not n.Equals(table, StringComparison.OrdinalIgnoreCase) Then Continue For
                        Using cmd As SqliteCommand = inner.CreateCommand()
                            cmd.CommandText = "pragma table_info(""" & n.Replace("""", """""") & """)"
                            Using r As SqliteDataReader = cmd.ExecuteReader()
                                While r.Read()
                                    ' DATA_TYPE is the type as declared in the SQLite schema,
                                    ' empty when none was declared, not a SQL Server name such as
                                    ' nvarchar; SqlClient's collection also has more columns, such
                                    ' as IS_NULLABLE and CHARACTER_MAXIMUM_LENGTH.
                                    dt.Rows.Add(Database, "dbo", n, r("name"), CInt(r("cid")) + 1, r("type"))
                                End While
                            End Using
                        End Using
                    Next
                Else
                    Throw New ArgumentException("The requested collection (" & collectionName & ") is not defined.")
                End If
            End SyncLock
            Return dt
        End Function
    End Class

    Public Class SqlParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class SqlParameterCollection
        Private ReadOnly m_List As New List(Of SqlParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlParameter
            Dim p As New SqlParameter(parameterName, value)
            m_List.Add(p)
            Return p
        End Function

        Public Sub Clear()
            m_List.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SqlParameter
            Get
                Return m_List(index)
            End Get
        End Property
    End Class

    Public Class SqlCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As SqlConnection
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property Parameters As New SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: Connection property has not been initialized.")
            SyncLock Connection.Jet.SyncRoot
                Using cmd As SqliteCommand = Prepare()
                    Return cmd.ExecuteNonQuery()
                End Using
            End SyncLock
        End Function

        Public Function ExecuteReader() As SqlDataReader
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            SyncLock Connection.Jet.SyncRoot
                Using cmd As SqliteCommand = Prepare()
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        ' All rows are read before this returns, so a second command can run while
                        ' this reader is open; SqlClient without MARS refuses that while a reader
                        ' is open.
                        Return New SqlDataReader(New Global.System.Data.OleDb.OleDbDataReader(r))
                    End Using
                End Using
            End SyncLock
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Function Prepare() As SqliteCommand
            Dim cmd As SqliteCommand = Connection.Jet.Inner().CreateCommand()
            ' CONTAINS becomes a case-sensitive substring test with no full-text word, prefix or
            ' AND/OR handling. "TOP (N)" in parentheses is not rewritten and reaches SQLite
            ' unchanged.
            cmd.CommandText = Regex.Replace(Global.System.Data.OleDb.JetSql.LimitTop(CommandText), "CONTAINS\s*\(\s*(\w+)\s*,\s*(@\w+)\s*\)", "instr($1, $2) > 0", RegexOptions.IgnoreCase)
            cmd.CommandTimeout = CommandTimeout
            For i As Integer = 0 To Parameters.Count - 1
                Dim n As String = Parameters(i).ParameterName
                If Not n.StartsWith("@") Then n = "@" & n
                ' A parameter whose Value is Nothing is bound as NULL here, whereas SqlClient
                ' rejects it as not supplied.
                cmd.Parameters.Add(New SqliteParameter(n, Global.System.Data.OleDb.JetSql.ToDb(Parameters(i).Value)))
            Next
            Return cmd
        End Function
    End Class

    Public Class SqlDataReader
        Implements IDisposable

        Private ReadOnly m_Rows As Global.System.Data.OleDb.OleDbDataReader

        Friend Sub New(ByVal rows As Global.System.Data.OleDb.OleDbDataReader)
            m_Rows = rows
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return m_Rows.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return m_Rows.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return m_Rows(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return m_Rows(name)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return m_Rows.GetValue(ordinal)
        End Function

        Public Sub Close()
            m_Rows.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class SqlDataAdapter
        Implements IDisposable

        Public Property SelectCommand As SqlCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As SqlCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlConnection)
            SelectCommand = New SqlCommand(selectCommandText, selectConnection)
        End Sub

        ' Fills a new table "Table" in the data set with the rows of the select command, as the real adapter does.
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim name As String = "Table"
            Dim n As Integer = 1
            While dataSet.Tables.Contains(name)
                name = "Table" & n
                n += 1
            End While
            Dim dt As New DataTable(name)
            Dim count As Integer = Fill(dt)
            dataSet.Tables.Add(dt)
            Return count
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim opened As Boolean = SelectCommand.Connection.State = ConnectionState.Closed
            If opened Then SelectCommand.Connection.Open()
            Try
                SyncLock SelectCommand.Connection.Jet.SyncRoot
                    Using cmd As SqliteCommand = SelectCommand.Prepare()
                        Using r As SqliteDataReader = cmd.ExecuteReader()
                            dataTable.Load(r)
                        End Using
                    End Using
                End SyncLock
                ' This is the table's total row count, including rows it held before the call; the
                ' real Fill returns only the number of rows added.
                Return dataTable.Rows.Count
            Finally
                If opened Then SelectCommand.Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

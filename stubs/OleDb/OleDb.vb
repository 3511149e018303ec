' Stand-in for the Jet database driver (System.Data.OleDb), which Mono lacks: a Jet file is an SQLite file, read and written through Mono.Data.Sqlite.
' Usage: in the program's .vbproj, <Compile Include="..\..\stubs\OleDb\*.vb" LinkBase="stubs\OleDb" /> and
'   <Reference Include="Mono.Data.Sqlite"><HintPath>$(MonoLibDir)\Mono.Data.Sqlite.dll</HintPath></Reference> (MonoLibDir: Directory.Build.props).
'   Import items it needs: System.Collections.Generic, System.Text.RegularExpressions, Mono.Data.Sqlite.
' A missing db file is made on first open from the schema text file "<db file>.sql" beside it (ship it with the program, copied to its output).
' Jet SQL is rewritten: select top N, delete * from, #date# literals, datediff('d',a,b), ? and @name parameters bound by position; dates are stored as text.

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private m_Conn As SqliteConnection
        Friend ReadOnly SyncRoot As New Object
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If m_Conn Is Nothing Then Return ConnectionState.Closed
                Return ConnectionState.Open
            End Get
        End Property

        ' The file named by "Data Source=" in the connection string, with "\" turned into "/".
        Public ReadOnly Property DataSource As String
            Get
                For Each part As String In ("" & ConnectionString).Split(";"c)
                    Dim i As Integer = part.IndexOf("="c)
                    If i > 0 AndAlso part.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Dim p As String = part.Substring(i + 1).Trim().Trim(""""c)
                        If IO.Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\", "/")
                        Return p
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Sub Open()
            SyncLock SyncRoot
                ' Opening an open connection returns quietly here, while OleDbConnection.Open
                ' throws an InvalidOperationException when the connection is already open.
                If m_Conn IsNot Nothing Then Return
                JetFunctions.Register()
                Dim file As String = DataSource
                Dim isNew As Boolean = Not IO.File.Exists(file) OrElse New IO.FileInfo(file).Length = 0
                If isNew AndAlso Not IO.File.Exists(file & ".sql") Then
                    Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
                End If
                Dim c As New SqliteConnection("Data Source=" & file & ";Version=3")
                c.Open()
                If isNew Then
                    Using cmd As SqliteCommand = c.CreateCommand()
                        cmd.CommandText = IO.File.ReadAllText(file & ".sql")
                        cmd.ExecuteNonQuery()
                    End Using
                End If
                m_Conn = c
            End SyncLock
        End Sub

        Public Sub Close()
            SyncLock SyncRoot
                If m_Conn Is Nothing Then Return
                m_Conn.Close()
                m_Conn.Dispose()
                m_Conn = Nothing
            End SyncLock
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend Function Inner() As SqliteConnection
            If m_Conn Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
            Return m_Conn
        End Function

        ' The Jet provider's layout: "tables" TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE ("TABLE"); "columns"
        ' TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION. Restriction 2 is the table name.
        Public Function GetSchema(ByVal collectionName As String, Optional ByVal restrictionValues() As String = Nothing) As DataTable
            Dim isTables As Boolean = collectionName.Equals("tables", StringComparison.OrdinalIgnoreCase)
            If Not isTables AndAlso Not collectionName.Equals("columns", StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("The requested collection (" & collectionName & ") is not defined.")
            Dim table As String = Nothing
            If restrictionValues IsNot Nothing AndAlso restrictionValues.Length > 2 Then table = restrictionValues(2)
            Dim dt As New DataTable(collectionName)
            ' Only these columns are filled, and only tables are listed, not views; the Jet
            ' provider's rowsets carry more, such as DATE_CREATED for tables and DATA_TYPE and
            ' IS_NULLABLE for columns, and they list views with TABLE_TYPE "VIEW".
            For Each c As String In If(isTables, {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}, {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "COLUMN_NAME"})
                dt.Columns.Add(c)
            Next
            If Not isTables Then dt.Columns.Add("ORDINAL_POSITION", GetType(Integer))
            Dim names As New List(Of String)
            SyncLock SyncRoot
                Using cmd As SqliteCommand = Inner().CreateCommand()
                    cmd.CommandText = "select name from sqlite_master where type='table' and name not like 'sqlite_%' order by name"
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            If table Is Nothing OrElse r.GetString(0).Equals(table, StringComparison.OrdinalIgnoreCase) Then names.Add(r.GetString(0))
                        End While
                    End Using
                End Using
                For Each n As String In names
                    If isTables Then
                        dt.Rows.Add(DBNull.Value, DBNull.Value, n, "TABLE")
                        Continue For
                    End If
                    Using cmd As SqliteCommand = Inner().CreateCommand()
                        cmd.CommandText = "pragma table_info(""" & n.Replace("""", """""") & """)"
                        Using r As SqliteDataReader = cmd.ExecuteReader()
                            While r.Read()
                                dt.Rows.Add(DBNull.Value, DBNull.Value, n, r("name"), CInt(r("cid")) + 1)
                            End While
                        End Using
                    End Using
                Next
            End SyncLock
            Return dt
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly m_List As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return m_List(index)
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteNonQuery: Connection property has not been initialized.")
            SyncLock Connection.SyncRoot
                Using cmd As SqliteCommand = Prepare()
                    Return cmd.ExecuteNonQuery()
                End Using
            End SyncLock
        End Function

        ' The rows are read at once, so a reader holds no lock on the file and outlives Close of its connection.
        Public Function ExecuteReader() As OleDbDataReader
            If Connection Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            SyncLock Connection.SyncRoot
                Using cmd As SqliteCommand = Prepare()
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Return New OleDbDataReader(r)
                    End Using
                End Using
            End SyncLock
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function Prepare() As SqliteCommand
            Dim names As New List(Of String)
            Dim sql As String = JetSql.Rewrite(CommandText, names)
            ' Jet reports a missing parameter value as an OleDbException with this message; here
            ' it is an InvalidOperationException, so a Catch that looks only for OleDbException
            ' does not see it.
            If names.Count > Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            Dim cmd As SqliteCommand = Connection.Inner().CreateCommand()
            cmd.CommandText = sql
            cmd.CommandTimeout = CommandTimeout
            For i As Integer = 0 To names.Count - 1
                cmd.Parameters.Add(New SqliteParameter(names(i), JetSql.ToDb(Parameters(i).Value)))
            Next
            Return cmd
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly m_Names As New List(Of String)
        Private ReadOnly m_Rows As New List(Of Object())
        Private m_Pos As Integer = -1
        Private m_Closed As Boolean

        Friend Sub New(ByVal r As SqliteDataReader)
            For i As Integer = 0 To r.FieldCount - 1
                m_Names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    row(i) = JetSql.FromDb(r, i)
                Next
                m_Rows.Add(row)
            End While
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return m_Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            If m_Closed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            m_Pos += 1
            Return m_Pos < m_Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                For i As Integer = 0 To m_Names.Count - 1
                    If String.Equals(m_Names(i), name, StringComparison.OrdinalIgnoreCase) Then Return GetValue(i)
                Next
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            If m_Closed OrElse m_Pos < 0 OrElse m_Pos >= m_Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return m_Rows(m_Pos)(ordinal)
        End Function

        Public Sub Close()
            m_Closed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ' Jet's SQL as SQLite's, and Jet's values as stored.
    Friend Module JetSql
        Private ReadOnly TopN As New Regex("^\s*select\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private ReadOnly DeleteStar As New Regex("^\s*delete\s+\*\s+from\s", RegexOptions.IgnoreCase)

        ' Placeholders (? and @name outside quotes) become @p0, @p1... in order; #date# becomes a quoted date.
        Function Rewrite(ByVal sql As String, ByVal names As List(Of String)) As String
            Dim sb As New Text.StringBuilder
            Dim i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                If ch = "'"c OrElse ch = """"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = ch Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = ch Then j += 2 : Continue While
                            Exit While
                        End If
                        j += 1
                    End While
                    sb.Append(sql, i, Math.Min(j + 1, sql.Length) - i)
                    i = j + 1
                ElseIf ch = "?"c OrElse (ch = "@"c AndAlso i + 1 < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i + 1)) OrElse sql(i + 1) = "_"c)) Then
                    Dim j As Integer = i + 1
                    If ch = "@"c Then
                        While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                            j += 1
                        End While
                    End If
                    Dim n As String = "@p" & names.Count
                    names.Add(n)
                    sb.Append(n)
                    i = j
                ElseIf ch = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i + 1 Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If Date.TryParse(sql.Substring(i + 1, j - i - 1), d) Then
                        ' The literal is kept as its own text and compared as a string, whereas
                        ' Jet always reads #1/2/2024# month first, as January 2 in any culture,
                        ' and compares it as a date value.
                        sb.Append("'" & sql.Substring(i + 1, j - i - 1).Replace("'", "''") & "'")
                        i = j + 1
                    Else
                        sb.Append(ch)
                        i += 1
                    End If
                Else
                    sb.Append(ch)
                    i += 1
                End If
            End While
            Return LimitTop(DeleteStar.Replace(sb.ToString(), "delete from "))
        End Function

        ' "select [distinct] top N ..." becomes "select [distinct] ... limit N" (Jet and SQL Server write it alike).
        Function LimitTop(ByVal s As String) As String
            Dim m As Match = TopN.Match(s)
            If m.Success Then
                ' Unlike Jet, whose TOP N also returns every row tied with the last one in the
                ' ORDER BY, LIMIT N stops at exactly N rows. Only a TOP at the very start of the
                ' statement is rewritten; a TOP inside a subquery reaches SQLite, which has no
                ' TOP, unchanged.
                s = "select " & m.Groups(1).Value & s.Substring(m.Length).TrimEnd().TrimEnd(";"c) & " limit " & m.Groups(2).Value
            End If
            Return s
        End Function

        Function ToDb(ByVal v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            ' A date goes in as text in the current culture's format, so comparisons and ORDER BY
            ' on it follow string order: with "dd/MM/yyyy", 02/01/2024 sorts before 10/12/2023.
            ' Jet stores and compares real date values.
            If TypeOf v Is Date Then Return CStr(v)
            Return v
        End Function

        Function FromDb(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch ex As Exception
                v = DBNull.Value
            End Try
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function
    End Module

    ' Jet's DateDiff over dates kept as text (read in the culture that wrote them).
    <SqliteFunction(Name:="datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetFunctions
        Inherits SqliteFunction

        Private Shared m_Done As Boolean

        Friend Shared Sub Register()
            If m_Done Then Return
            m_Done = True
            SqliteFunction.RegisterFunction(GetType(JetFunctions))
        End Sub

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim a, b As Date
            If args(1) Is Nothing OrElse args(2) Is Nothing OrElse TypeOf args(1) Is DBNull OrElse TypeOf args(2) Is DBNull Then Return DBNull.Value
            If Not Date.TryParse(CStr(args(1)), a) OrElse Not Date.TryParse(CStr(args(2)), b) Then Return DBNull.Value
            Return DateAndTime.DateDiff(CStr(args(0)), a, b)
        End Function
    End Class

End Namespace

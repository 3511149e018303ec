Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySQLDriverCS

Module DbFun
    ''' <summary>
    ''' Shared connection for all the db_ helpers. Each helper opens it only when its state is
    ''' Closed and never closes it, so it stays open between calls and must be assigned before the
    ''' first call.
    ''' </summary>
    Public dbconn As OleDbConnection
    Public sqldbconn As SqlConnection
    Public mysqldbconn As MySQLDriverCS.MySQLConnection
    ''' <summary>
    ''' Returns the reader unread and still open, and the command is not disposed here. The caller
    ''' must close the reader to release it.
    ''' </summary>
    Public Function db_record(ByVal sql As String) As OleDbDataReader
        If dbconn.State = ConnectionState.Closed Then
            dbconn.Open()
        End If
        Dim dbcom As OleDbCommand = New OleDbCommand
        dbcom.Connection = dbconn
        dbcom.CommandText = sql
        db_record = dbcom.ExecuteReader()
    End Function
    ''' <summary>
    ''' True when the query yields at least one row. HasRows answers this whatever the Read call
    ''' returns, so the row content is never examined.
    ''' </summary>
    Public Function db_check(ByVal sql As String) As Boolean
        If dbconn.State = ConnectionState.Closed Then
            dbconn.Open()
        End If
        Dim dbcom As OleDbCommand = New OleDbCommand
        dbcom.Connection = dbconn
        dbcom.CommandText = sql
        Dim rs As OleDbDataReader = dbcom.ExecuteReader()
        rs.Read()
        If (rs.HasRows) Then
            db_check = True
        Else
            db_check = False
        End If
        rs.Close()
        dbcom.Dispose()
    End Function
    ''' <summary>
    ''' Runs a statement that returns no rows; the affected-row count from ExecuteNonQuery is
    ''' discarded.
    ''' </summary>
    Public Sub db_do(ByVal sql As String)
        If dbconn.State = ConnectionState.Closed Then
            dbconn.Open()
        End If
        Dim dbcom As OleDbCommand = New OleDbCommand
        dbcom.Connection = dbconn
        dbcom.CommandText = sql
        dbcom.ExecuteNonQuery()
        dbcom.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the SQL by joining the three fragments as text, so each must already be valid SQL.
    ''' For example, tb "users", fd "name" and wherestr "id=3" give "select name from users where
    ''' id=3". Only the first row is read.
    ''' </summary>
    Public Function db_query(ByVal tb As String, ByVal fd As String, ByVal wherestr As String) As String
        If dbconn.State = ConnectionState.Closed Then
            dbconn.Open()
        End If
        Dim sql As String = "select " + fd + " from " + tb + " where " + wherestr
        Dim dbcom As OleDbCommand = New OleDbCommand
        dbcom.Connection = dbconn
        dbcom.CommandText = sql
        Dim rs As OleDbDataReader = dbcom.ExecuteReader()
        Try
            If (rs.Read()) Then
                ' rs(fd) looks the column up by name, so fd must be a single column whose result
                ' name matches the text exactly. A null value comes back as "".
                If IsDBNull(rs(fd)) Then db_query = "" Else db_query = rs(fd)
            Else
                ' No matching row also gives "", so an empty result cannot tell a missing row from
                ' a null or empty value.
                db_query = ""
            End If
        Finally
            ' The Finally block closes the reader even when reading or converting the value
            ' throws.
            rs.Close()
            dbcom.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Gets the largest value of fd by sorting descending and keeping the top row. For example, ids
    ''' 3, 9 and 5 sort to 9, 5, 3, so "9" is returned.
    ''' </summary>
    Public Function db_maxid(ByVal tb As String, ByVal fd As String) As String
        If dbconn.State = ConnectionState.Closed Then
            dbconn.Open()
        End If
        Dim sql As String = "select top 1 " + fd + " from " + tb + " order by " + fd + " desc "
        Dim dbcom As OleDbCommand = New OleDbCommand
        dbcom.Connection = dbconn
        dbcom.CommandText = sql
        Dim rs As OleDbDataReader = dbcom.ExecuteReader()
        If (rs.Read()) Then
            db_maxid = rs(0)
        Else
            ' An empty table gives 0, which the String return type turns into "0".
            db_maxid = 0
        End If
        rs.Close()
        dbcom.Dispose()
    End Function

    ''' <summary>
    ''' The sqldb_ helpers repeat the OleDb ones against sqldbconn, with the same lazy open, string
    ''' building and empty-result rules.
    ''' </summary>
    Public Function sqldb_record(ByVal sql As String) As SqlDataReader
        If sqldbconn.State = ConnectionState.Closed Then
            sqldbconn.Open()
        End If
        Dim dbcom As SqlCommand = New SqlCommand
        dbcom.Connection = sqldbconn
        dbcom.CommandText = sql
        sqldb_record = dbcom.ExecuteReader()
    End Function
    Public Function sqldb_check(ByVal sql As String) As Boolean
        If sqldbconn.State = ConnectionState.Closed Then
            sqldbconn.Open()
        End If
        Dim dbcom As SqlCommand = New SqlCommand
        dbcom.Connection = sqldbconn
        dbcom.CommandText = sql
        Dim rs As SqlDataReader = dbcom.ExecuteReader()
        rs.Read()
        If (rs.HasRows) Then
            sqldb_check = True
        Else
            sqldb_check = False
        End If
        rs.Close()
        dbcom.Dispose()
    End Function
    Public Sub sqldb_do(ByVal sql As String)
        If sqldbconn.State = ConnectionState.Closed Then
            sqldbconn.Open()
        End If
        Dim dbcom As SqlCommand = New SqlCommand
        dbcom.Connection = sqldbconn
        dbcom.CommandText = sql
        dbcom.ExecuteNonQuery()
        dbcom.Dispose()
    End Sub
    ''' <summary>
    ''' The result is the same as db_query: the first row's fd column, or "" when it is null or no
    ''' row matches.
    ''' </summary>
    Public Function sqldb_query(ByVal tb As String, ByVal fd As String, ByVal wherestr As String) As String
        If sqldbconn.State = ConnectionState.Closed Then
            sqldbconn.Open()
        End If
        Dim sql As String = "select " + fd + " from " + tb + " where " + wherestr
        Dim dbcom As SqlCommand = New SqlCommand
        dbcom.Connection = sqldbconn
        dbcom.CommandText = sql
        Dim rs As SqlDataReader = dbcom.ExecuteReader()
        Try
            If (rs.Read()) Then
                If IsDBNull(rs(fd)) Then sqldb_query = "" Else sqldb_query = rs(fd)
            Else
                sqldb_query = ""
            End If
        Finally
            rs.Close()
            dbcom.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The top 1 and order by desc query returns the largest fd value, or "0" when the table is
    ''' empty.
    ''' </summary>
    Public Function sqldb_maxid(ByVal tb As String, ByVal fd As String) As String
        If sqldbconn.State = ConnectionState.Closed Then
            sqldbconn.Open()
        End If
        Dim sql As String = "select top 1 " + fd + " from " + tb + " order by " + fd + " desc "
        Dim dbcom As SqlCommand = New SqlCommand
        dbcom.Connection = sqldbconn
        dbcom.CommandText = sql
        Dim rs As SqlDataReader = dbcom.ExecuteReader()
        If (rs.Read()) Then
            sqldb_maxid = rs(0)
        Else
            sqldb_maxid = 0
        End If
        rs.Close()
        dbcom.Dispose()
    End Function

    ''' <summary>
    ''' The MySQL helpers cover only statements that return no rows and row-existence checks, using
    ''' mysqldbconn in the same open-if-closed way.
    ''' </summary>
    Public Sub mysqldb_do(ByVal sql As String)
        If mysqldbconn.State = ConnectionState.Closed Then
            mysqldbconn.Open()
        End If
        Dim dbcom As MySQLDriverCS.MySQLCommand = New MySQLDriverCS.MySQLCommand
        dbcom.Connection = mysqldbconn
        dbcom.CommandText = sql
        dbcom.ExecuteNonQuery()
        dbcom.Dispose()
    End Sub
    ''' <summary>
    ''' Same row-existence test as db_check: it returns True when at least one row comes back.
    ''' </summary>
    Public Function mysqldb_check(ByVal sql As String) As Boolean
        If mysqldbconn.State = ConnectionState.Closed Then
            mysqldbconn.Open()
        End If
        Dim dbcom As MySQLDriverCS.MySQLCommand = New MySQLDriverCS.MySQLCommand
        dbcom.Connection = mysqldbconn
        dbcom.CommandText = sql
        Dim rs As MySQLDriverCS.MySQLDataReader = dbcom.ExecuteReader()
        rs.Read()
        If (rs.HasRows) Then
            mysqldb_check = True
        Else
            mysqldb_check = False
        End If
        rs.Close()
        dbcom.Dispose()
    End Function

End Module

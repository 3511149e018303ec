' Holds OleDb helpers that all work on the shared dbconn, which each helper opens if it is closed
' and leaves open afterwards. Callers pass raw SQL, or table, column and condition text that is
' joined into SQL without escaping. One helper hands back an open reader, so the caller must close
' it. The others close their readers and return a flag, a single value or nothing.
Imports System.Data.OleDb
Module DbFun
    Public dbconn As OleDbConnection
    Public SqlConn As System.Data.SqlClient.SqlConnection
    Public Function db_record(ByVal sql As String) As OleDbDataReader
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = dbconn
        cmd.CommandText = sql
        ' The reader stays open and belongs to the caller, who must close it before running other
        ' commands on dbconn.
        Return cmd.ExecuteReader
    End Function
    Public Function db_check(ByVal sql As String) As Boolean

        If dbconn.State = ConnectionState.Closed Then
            dbconn.Open()
        End If
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = dbconn
        cmd.CommandText = sql
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        dr.Read()
        If dr.HasRows Then
            db_check = True
        Else
            db_check = False
        End If
        dr.Close()
        cmd.Dispose()
    End Function
    Public Sub db_do(ByVal sql As String)
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        Dim cmd As New OleDbCommand
        cmd.Connection = dbconn
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    Public Function db_query(ByVal tb As String, ByVal fd As String, ByVal wherestr As String) As String
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        ' The parts are joined verbatim, and fd must name a single column because the value is
        ' read back as dr(fd). For example, ("kws","txt","id=3") produces "select txt from kws
        ' where id=3".
        Dim sql As String = "select " & fd & " from " & tb & " where " & wherestr
        Dim cmd As New OleDbCommand
        cmd.Connection = dbconn
        cmd.CommandText = sql
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Try
            If dr.Read Then
                ' A NULL value and a missing row both return "".
                If IsDBNull(dr(fd)) Then db_query = "" Else db_query = dr(fd)
            Else
                db_query = ""
            End If
        Finally
            dr.Close()
            cmd.Dispose()
        End Try
    End Function
    Public Function db_maxid(ByVal tb As String, ByVal fd As String) As String
        If dbconn.State = ConnectionState.Closed Then dbconn.Open()
        ' Sorting descending and taking the first row gives the column's largest value. On an
        ' empty table the result is 0, returned as the string "0".
        Dim sql As String = "select top 1 " & fd & " from " & tb & " order by " & fd & " desc "
        Dim cmd As New OleDbCommand
        cmd.Connection = dbconn
        cmd.CommandText = sql
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read Then
            db_maxid = dr(0)
        Else
            db_maxid = 0
        End If
        dr.Close()
        cmd.Dispose()
    End Function
End Module

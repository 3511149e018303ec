' Loads rows from one of three database connections into ListView7, in a form that starts the load
' on its own once it opens. Loading the form enables Timer1, and its tick calls loaddb. loaddb
' takes the first connection field that is set, builds a select from table, column, order and
' row-limit choices on MainForm, and copies each row into the list. The isdo flag keeps ticks that
' DoEvents lets through from starting a second load. At the end loaddb reports the result, enables
' Button1 and turns the timer off, so each enabling of the timer leads to one load.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySQLDriverCS
Public Class TestDb
    ''' <summary>
    ''' loaddb checks these three fields in declaration order and uses only the first that is not
    ''' Nothing. The one it used is set to Nothing afterwards, so a later load does not reuse it
    ''' unless it is assigned again.
    ''' </summary>
    Public testoleconn As OleDb.OleDbConnection
    Public testdbconn As SqlClient.SqlConnection
    Public testmyconn As MySQLDriverCS.MySQLConnection
    ''' <summary>
    ''' True while loaddb runs. The DoEvents calls in the read loops let Timer1 ticks run in the
    ''' middle of a load, and this flag stops such a tick from calling loaddb again and clearing the
    ''' list being filled.
    ''' </summary>
    Private isdo As Boolean

    Public Sub loaddb()
        ' Any failing statement is skipped and the next one runs. If opening or querying fails, dr
        ' stays Nothing, the read loop is skipped, and the form reports the error and enables the
        ' exit button.
        On Error Resume Next
        isdo = True
        ' OleDb branch. All three branches share one shape: open the connection if it is closed,
        ' build the query from that branch's own MainForm controls, read rows into six list
        ' columns, then clear the connection field.
        If Not testoleconn Is Nothing Then
            Dim cmd As New OleDb.OleDbCommand
            ' Only a closed connection is opened, so a connection that is already open is used as
            ' it is.
            If testoleconn.State = ConnectionState.Closed Then
                testoleconn.Open()
            End If
            cmd.Connection = testoleconn
            Dim ss As String
            Dim strsort As String
            ' SelectedIndex 0 gives descending order. Any other index, including -1 when nothing
            ' is selected, gives ascending.
            If MainForm.ComboBox72.SelectedIndex = 0 Then
                strsort = " desc"
            Else
                strsort = " asc"
            End If
            ' A number other than "0" in TextBox74 becomes a TOP clause, while "0" or non-numeric
            ' text reads the whole table. For example, limit "50", table "t", sort column "id" and
            ' index 0 give "select top 50 * from t order by id desc".
            If IsNumeric(MainForm.TextBox74.Text) Then
                If MainForm.TextBox74.Text = "0" Then
                    ss = "select * from " & _
                                MainForm.ComboBox11.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox33.Text.Trim + strsort
                Else
                    ss = "select top " & _
                                MainForm.TextBox74.Text.Trim & _
                                " * from " & _
                                MainForm.ComboBox11.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox33.Text.Trim + strsort
                End If
            Else
                ss = "select * from " & _
                            MainForm.ComboBox11.Text.Trim & _
                            " order by " & _
                              MainForm.ComboBox33.Text.Trim + strsort
            End If
            cmd.CommandText = ss
            Dim dr As OleDb.OleDbDataReader
            dr = cmd.ExecuteReader
            Dim i As Integer = 0

            ' Cleared before reading, so each load replaces the earlier rows instead of adding to
            ' them. Because errors are resumed, this runs even after a failed query.
            ListView7.Items.Clear()
            If Not dr Is Nothing Then
                While dr.Read
                    ' The first column is always the sort column and the second is ComboBox14's
                    ' column, with DBNull shown as an empty string. Columns are looked up by name
                    ' in the reader, so each chosen name must be a column that select * returns.
                    ListView7.Items.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox33.Text.Trim)), "", dr.Item(MainForm.ComboBox33.Text.Trim)))
                    ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox14.Text.Trim)), "", dr.Item(MainForm.ComboBox14.Text.Trim)))
                    ' Each of the four optional columns adds an empty subitem when its combo box
                    ' is blank. Every row therefore keeps six columns in fixed positions, whatever
                    ' is chosen.
                    If MainForm.ComboBox13.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox13.Text.Trim)), "", dr.Item(MainForm.ComboBox13.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox16.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox16.Text.Trim)), "", dr.Item(MainForm.ComboBox16.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox12.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox12.Text.Trim)), "", dr.Item(MainForm.ComboBox12.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox15.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox15.Text.Trim)), "", dr.Item(MainForm.ComboBox15.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If

                    i += 1
                    ' Every tenth row updates the count in Label1 and pumps messages so the form
                    ' repaints and stays responsive. With 25 rows the label shows 10, then 20,
                    ' before the final message replaces it.
                    If (i Mod 10 = 0) Then
                        Label1.Text = "已获取 " & ListView7.Items.Count & " 条数据！"
                        My.Application.DoEvents()
                    End If
                    ' A column that can't be read or a lost connection ends the load (a failed Read would
                    ' otherwise go on into the loop for ever).
                    If Err.Number <> 0 Then Exit While
                End While
                dr.Close()
            End If
            cmd.Dispose()
            ' Clearing the field is what makes the next loaddb call skip this connection and look
            ' at the other fields.
            testoleconn = Nothing
        ElseIf Not testdbconn Is Nothing Then
            ' SqlClient branch, with the same steps as the OleDb one. Order comes from ComboBox73,
            ' the limit from TextBox75, the table from ComboBox27, the sort column from
            ' ComboBox34, and the listed columns from ComboBox32 and ComboBox31 down to
            ' ComboBox28.
            Dim cmd As New SqlClient.SqlCommand
            If testdbconn.State = ConnectionState.Closed Then
                testdbconn.Open()
            End If
            cmd.Connection = testdbconn
            Dim ss As String
            Dim strsort As String
            If MainForm.ComboBox73.SelectedIndex = 0 Then
                strsort = " desc"
            Else
                strsort = " asc"
            End If
            If IsNumeric(MainForm.TextBox75.Text) Then
                If MainForm.TextBox75.Text = "0" Then
                    ss = "select * from " & _
                                MainForm.ComboBox27.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox34.Text.Trim + strsort
                Else
                    ss = "select top " & _
                                MainForm.TextBox75.Text.Trim & _
                                " * from " & _
                                MainForm.ComboBox27.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox34.Text.Trim + strsort
                End If
            Else
                ss = "select * from " & _
                                MainForm.ComboBox27.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox34.Text.Trim + strsort
            End If
            cmd.CommandText = ss
            Dim dr As SqlClient.SqlDataReader
            dr = cmd.ExecuteReader
            Dim i As Integer = 0

            ListView7.Items.Clear()
            If Not dr Is Nothing Then
                ' Same six-column layout as the OleDb branch, with ComboBox34 as the first column
                ' and ComboBox32 as the second.
                While dr.Read
                    ListView7.Items.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox34.Text.Trim)), "", dr.Item(MainForm.ComboBox34.Text.Trim)))
                    ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox32.Text.Trim)), "", dr.Item(MainForm.ComboBox32.Text.Trim)))
                    If MainForm.ComboBox31.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox31.Text.Trim)), "", dr.Item(MainForm.ComboBox31.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox30.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox30.Text.Trim)), "", dr.Item(MainForm.ComboBox30.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox29.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox29.Text.Trim)), "", dr.Item(MainForm.ComboBox29.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox28.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox28.Text.Trim)), "", dr.Item(MainForm.ComboBox28.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    i += 1
                    If (i Mod 10 = 0) Then
                        Label1.Text = "已获取 " & ListView7.Items.Count & " 条数据！"
                        My.Application.DoEvents()
                    End If
                    ' A column that can't be read or a lost connection ends the load (a failed Read would
                    ' otherwise go on into the loop for ever).
                    If Err.Number <> 0 Then Exit While
                End While
                dr.Close()
            End If
            cmd.Dispose()
            testdbconn = Nothing
        ElseIf Not testmyconn Is Nothing Then
            ' MySQL branch. A separate command first sets the connection's character set to
            ' gb2312, so text columns come back in that encoding. That command is then disposed,
            ' and cmd1 runs the query on the same connection.
            Dim cmd As New MySQLCommand
            If testmyconn.State = ConnectionState.Closed Then
                testmyconn.Open()
            End If
            cmd.Connection = testmyconn
            cmd.CommandText = "Set Names 'gb2312'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Dim cmd1 As New MySQLCommand
            Dim ss As String
            Dim strsort As String
            If MainForm.ComboBox74.SelectedIndex = 0 Then
                strsort = " desc"
            Else
                strsort = " asc"
            End If
            ' The limit rule matches the other branches, but here it becomes a trailing LIMIT
            ' clause. For example, "50" gives "... order by id desc limit 50".
            If IsNumeric(MainForm.TextBox76.Text) Then
                If MainForm.TextBox76.Text = "0" Then
                    ' Unlike the other branches, this one names its columns instead of using
                    ' select *. It lists the sort column, then ComboBox41's column, then each
                    ' non-blank optional column, each followed by a comma. For example, "id",
                    ' "name", blank, "age", blank, blank gives "select id,name,age,".
                    ss = "select " & MainForm.ComboBox35.Text & "," & MainForm.ComboBox41.Text & "," & IIf(MainForm.ComboBox40.Text <> "", MainForm.ComboBox40.Text & ",", "")
                    If MainForm.ComboBox39.Text <> "" Then
                        ss = ss & MainForm.ComboBox39.Text.Trim & ","
                    End If
                    If MainForm.ComboBox38.Text <> "" Then
                        ss = ss & MainForm.ComboBox38.Text.Trim & ","
                    End If
                    If MainForm.ComboBox37.Text <> "" Then
                        ss = ss & MainForm.ComboBox37.Text.Trim & ","
                    End If
                    ' The steps above always leave exactly one trailing comma, and it is stripped
                    ' before FROM, so "select id,name,age," becomes "select id,name,age".
                    If Strings.Right(ss, 1) = "," Then
                        ss = Strings.Left(ss, Len(ss) - 1)
                    End If
                    ss = ss & " from " & _
                                MainForm.ComboBox36.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox35.Text.Trim + strsort
                Else
                    ss = "select " & MainForm.ComboBox35.Text & "," & MainForm.ComboBox41.Text & "," & IIf(MainForm.ComboBox40.Text <> "", MainForm.ComboBox40.Text & ",", "")
                    If MainForm.ComboBox39.Text <> "" Then
                        ss = ss & MainForm.ComboBox39.Text.Trim & ","
                    End If
                    If MainForm.ComboBox38.Text <> "" Then
                        ss = ss & MainForm.ComboBox38.Text.Trim & ","
                    End If
                    If MainForm.ComboBox37.Text <> "" Then
                        ss = ss & MainForm.ComboBox37.Text.Trim & ","
                    End If
                    If Strings.Right(ss, 1) = "," Then
                        ss = Strings.Left(ss, Len(ss) - 1)
                    End If
                    ss = ss & " from " & _
                                MainForm.ComboBox36.Text.Trim & _
                                " order by " & _
                                  MainForm.ComboBox35.Text.Trim + strsort + " limit " & MainForm.TextBox76.Text.Trim
                End If
            Else
                ' Non-numeric limit text builds the same column list as the "0" case, with no
                ' LIMIT clause.
                ss = "select " & MainForm.ComboBox35.Text & "," & MainForm.ComboBox41.Text & "," & IIf(MainForm.ComboBox40.Text <> "", MainForm.ComboBox40.Text & ",", "")
                If MainForm.ComboBox39.Text <> "" Then
                    ss = ss & MainForm.ComboBox39.Text.Trim & ","
                End If
                If MainForm.ComboBox38.Text <> "" Then
                    ss = ss & MainForm.ComboBox38.Text.Trim & ","
                End If
                If MainForm.ComboBox37.Text <> "" Then
                    ss = ss & MainForm.ComboBox37.Text.Trim & ","
                End If
                If Strings.Right(ss, 1) = "," Then
                    ss = Strings.Left(ss, Len(ss) - 1)
                End If
                ss = ss & " from " & _
                            MainForm.ComboBox36.Text.Trim & _
                            " order by " & _
                              MainForm.ComboBox35.Text.Trim + strsort
            End If
            cmd1.Connection = testmyconn
            cmd1.CommandText = ss
            Dim dr As MySQLDataReader
            dr = cmd1.ExecuteReader
            Dim i As Integer = 0

            ListView7.Items.Clear()
            If Not dr Is Nothing Then
                While dr.Read
                    ' Rows are read back by the same names that were placed in the select list. A
                    ' blank optional combo box adds an empty subitem, as in the other branches.
                    ListView7.Items.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox35.Text.Trim)), "", dr.Item(MainForm.ComboBox35.Text.Trim)))
                    ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox41.Text.Trim)), "", dr.Item(MainForm.ComboBox41.Text.Trim)))
                    If MainForm.ComboBox40.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox40.Text.Trim)), "", dr.Item(MainForm.ComboBox40.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox39.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox39.Text.Trim)), "", dr.Item(MainForm.ComboBox39.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox38.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox38.Text.Trim)), "", dr.Item(MainForm.ComboBox38.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox37.Text.Trim <> "" Then
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(dr.Item(MainForm.ComboBox37.Text.Trim)), "", dr.Item(MainForm.ComboBox37.Text.Trim)))
                    Else
                        ListView7.Items.Item(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    i += 1
                    If (i Mod 10 = 0) Then
                        Label1.Text = "已获取 " & ListView7.Items.Count & " 条数据！"
                        My.Application.DoEvents()
                    End If
                    ' A column that can't be read or a lost connection ends the load (a failed Read would
                    ' otherwise go on into the loop for ever).
                    If Err.Number <> 0 Then Exit While
                End While
                dr.Close()
            End If
            cmd1.Dispose()
            ' Cleared for the same reason as the other branches, so the next load looks at the
            ' fields afresh.
            testmyconn = Nothing
        End If
        ' Reached after every branch, and also when no connection was set. In that case the list
        ' stays empty. An error on the way (opening, querying or reading) is shown instead.
        If Err.Number <> 0 Then
            ' Err.Description holds the message of the most recent error raised during this call,
            ' shown after the failure prefix.
            Label1.Text = "数据加载失败：" & Err.Description
        Else
            Label1.Text = "数据加载完毕!"
        End If
        ' Label2 is emptied and Button1 enabled only once the load has ended, whatever the
        ' outcome.
        Label2.Text = ""
        Button1.Enabled = True
        ' isdo is reset just before the timer is switched off. No messages are pumped between
        ' these two lines, so no tick can start another load in between.
        isdo = False
        Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Skips the tick while a load is running, which is the case when DoEvents inside a read
        ' loop dispatches it.
        If isdo = False Then
            loaddb()
        End If
    End Sub

    Private Sub TestDb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The load starts from the first tick instead of here, so it runs from the message loop
        ' after the form has been shown.
        Timer1.Enabled = True
        isdo = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing a dialog does not dispose it, so this form instance and its list are kept.
        Me.Close()
    End Sub
End Class

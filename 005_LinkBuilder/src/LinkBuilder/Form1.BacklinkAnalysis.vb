' Searches eight link tables for pages that link to the site typed in ComboBox2 and lists them in
' ListView17. Button28_Click resets the per-slot flag pairs, starts one GetData thread per table
' and enables Timer4. Each thread hands its rows to SetString1, which runs on the UI thread,
' filters and deduplicates them, and appends them to ListView17, list and listPr. Timer4 polls the
' flags, starts CheckPr while listed pages still lack an "ok" mark, and ends the run once every
' yunok flag is set and, if CheckBox20 is checked, every page is marked. getbaseurl and IsBaseUrl
' reduce host names to their last labels, and CheckwLink reads link entries from a lookup page
' fetched over HTTP.
Imports System.Threading
Imports Microsoft.Win32
Imports System.Windows.Forms.ListView
Imports System.Data
Imports System.Data.SqlClient

Namespace LinkBuilder
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Last two dot-separated labels of the checked site, or the last three for the .cn forms, as
    ''' getbaseurl computes them. SetString1 drops any page whose address contains this value
    ''' followed by "/", so the site's own pages are not listed.
    ''' </summary>
    Private baseurl As String
    ''' <summary>
    ''' True while a CheckPr pass is in its loop. Timer4 starts a new CheckPr only while this is
    ''' False, so ticks that come during a pass don't start another.
    ''' </summary>
    Private s1 As Boolean
    ''' <summary>
    ''' Set by CheckwLink just before it aborts tCheckLink.
    ''' </summary>
    Private checklinkok As Boolean
    ''' <summary>
    ''' Holds the most recent CheckPr thread that Timer4 started.
    ''' </summary>
    Private tPr As Thread
    Dim tCheck As Thread

    ''' <summary>
    ''' Thread that CheckwLink aborts once it finishes reading the page.
    ''' </summary>
    Private tCheckLink As Thread
    ''' <summary>
    ''' Pipe-delimited record of every page already listed, e.g. "a|b|". SetString1 searches "|"
    ''' &amp; allyunstring for "|" &amp; v0 &amp; "|", so the first entry also matches and a page
    ''' returned by several tables is added once. Button28_Click empties it for each run.
    ''' </summary>
    Private allyunstring As String
    Private yunkws As String
    ''' <summary>
    ''' yunokN turns True once slot N has handed all its rows to SetString1, or has failed. Timer4
    ''' ends the run only when all 32 are True. Button28_Click sets slots 1..24 to True and slots
    ''' 25..32 to False at each start.
    ''' </summary>
    Private yunok1 As Boolean
    Private yunok2 As Boolean
    Private yunok3 As Boolean
    Private yunok4 As Boolean
    Private yunok5 As Boolean
    Private yunok6 As Boolean
    Private yunok7 As Boolean
    Private yunok8 As Boolean
    Private yunok9 As Boolean
    Private yunok10 As Boolean
    Private yunok11 As Boolean
    Private yunok12 As Boolean
    Private yunok13 As Boolean
    Private yunok14 As Boolean
    Private yunok15 As Boolean
    Private yunok16 As Boolean
    Private yunok17 As Boolean
    Private yunok18 As Boolean
    Private yunok19 As Boolean
    Private yunok20 As Boolean
    Private yunok21 As Boolean
    Private yunok22 As Boolean
    Private yunok23 As Boolean
    Private yunok24 As Boolean
    Private yunok25 As Boolean
    Private yunok26 As Boolean
    Private yunok27 As Boolean
    Private yunok28 As Boolean
    Private yunok29 As Boolean
    Private yunok30 As Boolean
    Private yunok31 As Boolean
    Private yunok32 As Boolean
    ''' <summary>
    ''' okN turns True as soon as slot N's query has returned, before its rows are added, or has
    ''' failed. When all 32 are True, Timer4 re-enables Button28 even though rows may still be
    ''' arriving.
    ''' </summary>
    Private ok1 As Boolean
    Private ok2 As Boolean
    Private ok3 As Boolean
    Private ok4 As Boolean
    Private ok5 As Boolean
    Private ok6 As Boolean
    Private ok7 As Boolean
    Private ok8 As Boolean
    Private ok9 As Boolean
    Private ok10 As Boolean
    Private ok11 As Boolean
    Private ok12 As Boolean
    Private ok13 As Boolean
    Private ok14 As Boolean
    Private ok15 As Boolean
    Private ok16 As Boolean
    Private ok17 As Boolean
    Private ok18 As Boolean
    Private ok19 As Boolean
    Private ok20 As Boolean
    Private ok21 As Boolean
    Private ok22 As Boolean
    Private ok23 As Boolean
    Private ok24 As Boolean
    Private ok25 As Boolean
    Private ok26 As Boolean
    Private ok27 As Boolean
    Private ok28 As Boolean
    Private ok29 As Boolean
    Private ok30 As Boolean
    Private ok31 As Boolean
    Private ok32 As Boolean

    ''' <summary>
    ''' Worker-thread body for slot 25. It runs a full-text query for yunkws against table link5 on
    ''' its own connection and hands columns 1, 2 and 3 of each row to SetString1 in row order.
    ''' </summary>
    Private Sub GetData25(ByVal s As Integer)
        ' SqlServer is read here on the worker thread, when the query starts, so it must hold the
        ' server name before Button28_Click launches the threads.
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            ' CommandTimeout is in seconds, so a slow full-text search may run for up to 6000 s
            ' (100 minutes) before the call throws into the Catch.
            sqlCommand.CommandTimeout = 6000
            ' CONTAINS is SQL Server's full-text predicate, so link5.links needs a full-text
            ' index. The whole site text is passed as one search condition through @kw rather than
            ' being spliced into the SQL.
            Dim strSsql As String = "select * from link5 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            ' Fill uses the connection opened above and leaves it open, so it is closed explicitly
            ' on each path below.
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok25 = True
                yunok25 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ' ok25 is set before the rows are added and yunok25 only after the loop. Timer4 can
            ' therefore re-enable Button28 while this slot is still adding rows, but it won't end
            ' the run until the slot is done.
            ok25 = True
            SetYunText0()
            ' Rows are read by the position of the columns in select *, so changing the table's
            ' column order changes what SetString1 receives. With no matching rows, the loop runs
            ' zero times and only the flags are set.
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok25 = True
            SqlConnection.Close()
        Catch ex As Exception
            ' Any error is shown, and both flags are still set so the run can complete.
            ok25 = True
            yunok25 = True
            SqlConnection.Close()
            ' The message box is shown from the worker thread after both flags are set, so Timer4
            ' may end the run while this message is still open.
            MsgBox("外链数据查询失败（link5）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 26 and table link6.
    ''' </summary>
    Private Sub GetData26(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link6 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok26 = True
                yunok26 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok26 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok26 = True
            SqlConnection.Close()
        Catch ex As Exception
            ok26 = True
            yunok26 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link6）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 27 and table link7.
    ''' </summary>
    Private Sub GetData27(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link7 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok27 = True
                yunok27 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok27 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok27 = True
            SqlConnection.Close()
        Catch ex As Exception
            ok27 = True
            yunok27 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link7）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 28 and table link8.
    ''' </summary>
    Private Sub GetData28(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link8 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok28 = True
                yunok28 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok28 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok28 = True
            SqlConnection.Close()
        Catch ex As Exception
            ok28 = True
            yunok28 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link8）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 29 and table link9.
    ''' </summary>
    Private Sub GetData29(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link9 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok29 = True
                yunok29 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok29 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok29 = True
            SqlConnection.Close()
        Catch ex As Exception
            ok29 = True
            yunok29 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link9）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 30 and table link10.
    ''' </summary>
    Private Sub GetData30(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link10 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok30 = True
                yunok30 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok30 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok30 = True
            SqlConnection.Close()
        Catch ex As Exception

            ok30 = True
            yunok30 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link10）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 31 and table link11.
    ''' </summary>
    Private Sub GetData31(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link11 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok31 = True
                yunok31 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok31 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok31 = True
            SqlConnection.Close()
        Catch ex As Exception
            ok31 = True
            yunok31 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link11）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetData25, for slot 32 and table link12.
    ''' </summary>
    Private Sub GetData32(ByVal s As Integer)
        Dim strConnectionString As String = "Server=" & SqlServer & ";User ID=seo;Password=YOUR_PASSWORD;Database=links"
        Dim SqlConnection As New SqlConnection(strConnectionString)
        Try
            SqlConnection.Open()
            Dim sqlCommand As SqlCommand
            Dim sqlDa As SqlDataAdapter
            Dim Ds As DataSet
            Dim dt As DataTable
            sqlDa = New SqlDataAdapter
            sqlCommand = New SqlCommand
            sqlCommand.Connection = SqlConnection
            sqlCommand.CommandTimeout = 6000
            Dim strSsql As String = "select * from link12 WHERE CONTAINS(links, @kw)"
            sqlCommand.CommandText = strSsql
            sqlCommand.Parameters.AddWithValue("@kw", yunkws)
            sqlDa.SelectCommand = sqlCommand
            Dim SqlComm As SqlCommand = New SqlCommand()
            SqlComm.Connection = SqlConnection
            Ds = New DataSet()
            sqlDa.Fill(Ds)
            dt = Ds.Tables(0)
            If dt Is Nothing Then
                Err.Clear()
                ok32 = True
                yunok32 = True
                SqlConnection.Close()
                Exit Sub
            End If
            ok32 = True
            SetYunText0()
            For i As Integer = 0 To dt.Rows.Count - 1 Step +1
                SetString1(dt.Rows(i)(1).ToString, dt.Rows(i)(2).ToString, dt.Rows(i)(3).ToString)
            Next
            yunok32 = True
            SqlConnection.Close()
        Catch ex As Exception
            ok32 = True
            yunok32 = True
            SqlConnection.Close()
            MsgBox("外链数据查询失败（link12）：" & ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub

    Private Function getbaseurl(ByVal u As String)
        Dim m = Split(u, ".")
        If InStr(u, ".com.cn") Or InStr(u, ".net.cn") Or InStr(u, ".org.cn") Or InStr(u, ".gov.cn") Then
            Return m(UBound(m) - 2) & "." & m(UBound(m) - 1) & "." & m(UBound(m))
        Else
            Return m(UBound(m) - 1) & "." & m(UBound(m))
        End If
    End Function

    ' 开始检测: the pages of the link index (GetData25..32, tables link5..link12) that link to the site in ComboBox2;
    ' Timer4 fetches their PR and ends the run. Searches 1..24 have no GetData here: they count as done.
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        ' The site text is required because it feeds both baseurl and the CONTAINS search.
        If ComboBox2.Text.Trim = "" Then
            MsgBox("必须要输入检测的网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        baseurl = getbaseurl(ComboBox2.Text.Trim)
        yunkws = ComboBox2.Text.Trim
        ' Slots 1..24 have no query in this run, so their flags start True; slots 25..32 start
        ' False and are set by their GetData threads. The flags must be reset before the threads
        ' start, or True values left from the previous run would let Timer4 end the new run at
        ' once.
        ok1 = True : ok2 = True : ok3 = True : ok4 = True : ok5 = True : ok6 = True : ok7 = True : ok8 = True : ok9 = True : ok10 = True : ok11 = True : ok12 = True
        ok13 = True : ok14 = True : ok15 = True : ok16 = True : ok17 = True : ok18 = True : ok19 = True : ok20 = True : ok21 = True : ok22 = True : ok23 = True : ok24 = True
        yunok1 = True : yunok2 = True : yunok3 = True : yunok4 = True : yunok5 = True : yunok6 = True : yunok7 = True : yunok8 = True : yunok9 = True : yunok10 = True : yunok11 = True : yunok12 = True
        yunok13 = True : yunok14 = True : yunok15 = True : yunok16 = True : yunok17 = True : yunok18 = True : yunok19 = True : yunok20 = True : yunok21 = True : yunok22 = True : yunok23 = True : yunok24 = True
        ok25 = False : ok26 = False : ok27 = False : ok28 = False : ok29 = False : ok30 = False : ok31 = False : ok32 = False
        yunok25 = False : yunok26 = False : yunok27 = False : yunok28 = False : yunok29 = False : yunok30 = False : yunok31 = False : yunok32 = False
        ' The list view, list, listPr and allyunstring are cleared together to keep them in step.
        ' SetString1 adds one entry to each for every new page, and Timer4 compares list against
        ' listPr.
        ListView17.Items.Clear()
        list.Clear()
        listPr.Clear()
        allyunstring = ""
        status1.Text = "进行中..."
        ' Button28 stays disabled until Timer4 sees every ok flag set.
        Button28.Enabled = False
        ' One thread per table, all running at once on separate connections. The threads are not
        ' kept, so the run is tracked only through the flags. VB's relaxed delegate conversion
        ' lets each Sub(ByVal s As Integer) bind to ParameterizedThreadStart, and the boxed 0
        ' becomes s.
        For Each t As ParameterizedThreadStart In New ParameterizedThreadStart() {AddressOf GetData25, AddressOf GetData26, AddressOf GetData27, AddressOf GetData28, AddressOf GetData29, AddressOf GetData30, AddressOf GetData31, AddressOf GetData32}
            Call New Thread(t).Start(0)
        Next
        ' The timer is enabled after the threads start. A thread that finishes first only sets its
        ' flags, and the first tick then reads them.
        Timer4.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and does all the run's polling. Each tick re-enables the button,
    ''' starts CheckPr when needed and ends the run when the flags and PR marks allow.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' On Error Resume Next makes a failing statement, such as a listPr lookup, skip to the
        ' next one instead of stopping the tick.
        On Error Resume Next
        If ok1 And ok2 And ok3 And ok4 And ok5 And ok6 And ok7 And ok8 And ok9 And ok10 And ok11 And ok12 And ok13 And ok14 And ok15 And ok16 And ok17 And ok18 And ok19 And ok20 And ok21 And ok22 And ok23 And ok24 And ok25 And ok26 And ok27 And ok28 And ok29 And ok30 And ok31 And ok32 Then
            Button28.Enabled = True
        End If

        Dim i As Integer
        Dim s0 As String
        Dim j As Integer
        ' j counts the listed pages already marked "ok" in listPr, so list.Count > j means some
        ' pages still need CheckPr. Example: 5 pages with 3 marked gives j = 3, and a pass starts
        ' if none is running.
        For i = 0 To list.Count - 1
            s0 = list.Item(i)
            If listPr.Item(s0) = "ok" Then j = j + 1
        Next
        If list.Count > j Then
            ' CheckPr takes its loop bound once at entry, so pages added during a pass are left
            ' for a pass started by a later tick.
            If Not s1 Then
                If CheckBox20.Checked Then
                    tPr = New Thread(AddressOf CheckPr)
                    tPr.Start()
                End If
            End If
        End If
        ' The run ends only when all 32 yunok flags are True. With CheckBox20 checked it also
        ' waits until every listed page is marked (list.Count = j); unchecked, it ends at once and
        ' no PR pass is ever started.
        If yunok1 And yunok2 And yunok3 And yunok4 And yunok5 And yunok6 And yunok7 And yunok8 And yunok9 And yunok10 And yunok11 And yunok12 And yunok13 And yunok14 And yunok15 And yunok16 And yunok17 And yunok18 And yunok19 And yunok20 And yunok21 And yunok22 And yunok23 And yunok24 And yunok25 And yunok26 And yunok27 And yunok28 And yunok29 And yunok30 And yunok31 And yunok32 Then
            If CheckBox20.Checked Then
                If list.Count = j Then
                    Timer4.Enabled = False
                    Button28.Text = "开始检测"
                    Button28.Enabled = True
                    status1.Text = "就绪"
                    ' The total is the row count of ListView17, i.e. the distinct pages that
                    ' passed SetString1's filters.
                    MsgBox("查询结束，共查询到" & ListView17.Items.Count & "个外链！", MsgBoxStyle.Information, "提示")
                End If
            Else
                Timer4.Enabled = False
                Button28.Text = "开始检测"
                Button28.Enabled = True
                status1.Text = "就绪"
                MsgBox("查询结束，共查询到" & ListView17.Items.Count & "个外链！", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub

    ' Timer4 starts this: the PR of each listed page not yet marked "ok".
    Private Sub CheckPr()
        ' With On Error Resume Next, a failing lookup or SetPR call falls through to the next
        ' line, so the page is still marked "ok" and is not retried.
        On Error Resume Next
        ' s1 stays True for the whole pass, and Timer4 reads it to avoid starting a second pass.
        s1 = True
        Dim i As Integer
        Dim url1 As String
        Dim u As New PR
        For i = 0 To list.Count - 1
            url1 = list.Item(i)
            ' SetString1 adds each page with an empty value, so each new page is looked up once
            ' here. The "ok" mark set below is what Timer4 counts in j.
            If listPr(url1) <> "ok" Then
                SetPR(url1, u.GetPageRank(url1, 0))
                listPr(url1) = "ok"
            End If
        Next
        s1 = False
    End Sub

    ''' <summary>
    ''' When a GetData worker calls this, Invoke re-enters it on the UI thread synchronously with
    ''' the same three values, so its changes to allyunstring, ListView17, list and listPr happen
    ''' there and the worker waits for each row. v0 is the address that gets listed; v1 is split on
    ''' "#" and v2 on "~!", and their items are paired by index.
    ''' </summary>
    Private Sub SetString1(ByVal v0 As String, ByVal v1 As String, ByVal v2 As String)
        If Me.InvokeRequired Then ' 此处请注意 在控件名上 点右键 复制C#控件引用路径 粘贴判断 目的在于 判断调用控件的线程 不是 创建控件的线程
            Dim c As SetTextDelegate1 = New SetTextDelegate1(AddressOf SetString1)
            Dim d() As Object = {v0, v1, v2}
            Me.Invoke(c, d)
        Else
            Try
                ' Element 0 of a1 is the text before the first "#", so the loop below starts at 1
                ' and reads a2 at the same index. Example: v1 = "x#site.cn#other.com", v2 =
                ' "p~!q~!r" and site text "site.cn" match a1(1), giving a = "q".
                Dim a1 = Split(v1, "#")
                Dim a2 = Split(v2, "~!")
                Dim a As String = ""
                Dim m As String = ""
                ' Pages already recorded in allyunstring are skipped, so a page returned more than
                ' once appears only once.
                If InStr("|" & allyunstring, "|" & v0 & "|") = 0 Then
                    ' The site text must follow a "#" in v1. Otherwise the row is skipped and only
                    ' "1" is printed to the debug output.
                    If InStr(v1, "#" & ComboBox2.Text.Trim) Then
                        ' If several items contain the site text, the last one wins, because a and
                        ' m are overwritten on each match.
                        For i As Integer = 1 To UBound(a1)
                            If InStr(a1(i), ComboBox2.Text.Trim) Then
                                a = a2(i)
                                m = a1(i)
                            End If
                        Next
                        If InStr(v0, baseurl & "/") <= 0 Then

                            allyunstring = allyunstring & v0 & "|"
                            ListView17.Items.Add(v0)
                            ' The second column is the matched v2 item, trimmed, up to its first
                            ' "^"; if no item matched, a is empty and so is the column.
                            ListView17.Items(ListView17.Items.Count - 1).SubItems.Add(a.Trim.Split("^")(0))
                            ' -1 stays in this column when CheckBox20 is unchecked, because
                            ' CheckPr is then never started.
                            ListView17.Items(ListView17.Items.Count - 1).SubItems.Add("-1")
                            list.Add(v0)
                            ' The empty value marks the page as not yet handled. Timer4 counts it
                            ' as pending, and CheckPr later sets it to "ok".
                            listPr.Add(v0, "")
                            status4.Text = ListView17.Items.Count
                            status2.Text = v0
                            ' On every 50th row, DoEvents lets the UI repaint and handle input
                            ' while the workers keep calling in. This can also run other handlers,
                            ' such as Timer4_Tick, in the middle of a batch.
                            If ListView17.Items.Count Mod 50 = 0 Then
                                My.Application.DoEvents()
                            End If
                        End If
                    Else
                        Debug.Print("1")
                    End If
                End If
            Catch ex As Exception
                ' Any error in a row, such as a2 having fewer items than a1, is only printed to
                ' the debug output, and the worker goes on with its next row.
                Debug.Print(ex.ToString)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sets the status text through Invoke when called from a GetData thread. Each slot calls it
    ''' once after its query returns, so the text first changes when any query finishes.
    ''' </summary>
    Private Sub SetYunText0()
        If Me.InvokeRequired Then ' 此处请注意 在控件名上 点右键 复制C#控件引用路径 粘贴判断 目的在于 判断调用控件的线程 不是 创建控件的线程
            Dim c As SetDelegate = New SetDelegate(AddressOf SetYunText0)
            Dim d() As Object = {}
            Me.Invoke(c, d)
        Else
            status1.Text = "正在获取外链数据"
        End If
    End Sub

    Private Function IsBaseUrl(ByVal u As String) As Boolean
        Dim m = Split(u, ".")
        If InStr(u, ".com.cn") Or InStr(u, ".net.cn") Or InStr(u, ".org.cn") Or InStr(u, ".gov.cn") Then
            If UBound(m) = 2 Then
                Return True
            Else
                Return False
            End If
        Else
            If UBound(m) = 1 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Fetches a lookup page for u over HTTP with BaseFun.GetHttpPage (utf-8, 10), splits the HTML
    ''' on each title div and walks the &lt;a href= pieces in each block, then sets checklinkok and
    ''' aborts tCheckLink.
    ''' </summary>
    Private Sub CheckwLink(ByVal u As String)
        ' On Error Resume Next lets a failed fetch or parse fall through, so checklinkok is still
        ' set at the end.
        On Error Resume Next
        Dim m, m0
        Dim url As String = "http://link.aizhan.com/?url=" & u
        Dim allpage = BaseFun.GetHttpPage(url, "utf-8", 10)
        ' Element 0 is the HTML before the first title div, so the loop starts at 1, and empty
        ' pieces are skipped.
        m = Split(allpage, "<div class=""title""")
        For i As Integer = 1 To UBound(m)
            If m(i) <> "" Then
                m0 = BaseFun.GetMemo(m(i), "display:none", "</div>")
                Dim s = Split(m0, "<a href=")
                ' s(0) is the text before the first <a href=, so j starts at 1. hou and hou1 are
                ' what BaseFun.GetMemo returns for each piece, first with the double-quote markers
                ' and then with the nofllow"> and </a> markers.
                For j As Integer = 1 To UBound(s)
                    Dim hou As String = BaseFun.GetMemo(s(j), """", """")
                    Dim hou1 As String = BaseFun.GetMemo(s(j), "nofllow"">", "</a>")
                Next
            End If
        Next
        ' checklinkok is set before the abort. If tCheckLink is the thread running this method,
        ' nothing after the Abort call runs.
        checklinkok = True
        tCheckLink.Abort()
    End Sub
End Class
End Namespace

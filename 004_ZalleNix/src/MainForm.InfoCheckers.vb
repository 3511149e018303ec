' Three worker routines take keywords from the shared list, look up a result count and an index
' value for each, and pass the results to SetKwsInfos1 and SetKwsInfos. A worker claims a keyword
' by switching its listkwsinfo1 entry from "" to "wait" under a lock, so only one worker takes a
' given keyword, and sets the entry to "ok" when it is done. All three workers share myConn, an
' OLE DB connection guarded by Monitor, which holds a keywords table used as a dated cache of
' counts. Each worker also has its own pair of SQL Server connections for the BaseKws and kws
' tables. A worker keeps passing over the list until a pass claims nothing, then clears its s flag
' and aborts its own thread.
Imports System.Threading
Imports Microsoft.Win32
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.IO.Compression

Namespace ZalleNix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True when CheckKwsInfo1 starts, and set False only when that worker finishes a pass that
    ''' claimed nothing. An exit through AbortRequested leaves it True.
    ''' </summary>
    Private s1 As Boolean
    ''' <summary>
    ''' Set True when CheckKwsInfo2 starts, and set False when that worker ends after a pass that
    ''' claimed nothing.
    ''' </summary>
    Private s2 As Boolean
    ''' <summary>
    ''' Set True when CheckKwsInfo3 starts, and set False when that worker ends after a pass that
    ''' claimed nothing.
    ''' </summary>
    Private s3 As Boolean

    ''' <summary>
    ''' Counts keyword visits by all three workers, whether or not the keyword is claimed, and is
    ''' raised with Interlocked because the workers run on separate threads. Example: one worker
    ''' alone on a 10-keyword list claims all 10 in its first pass, then makes an empty second pass
    ''' before ending, so the counter rises by 20.
    ''' </summary>
    Private checknum1 As Integer

    ''' <summary>
    ''' Worker body run on scheck1. It passes over list repeatedly, takes each keyword whose status
    ''' in listkwsinfo1 is still "", looks up its result count and index, then marks it "ok". It
    ''' returns after a full pass takes no keyword, or once stopped. CheckKwsInfo2 and CheckKwsInfo3 follow the
    ''' same steps on their own index and check connections.
    ''' </summary>
    Private Sub CheckKwsInfo1(ByVal parentKey As String)
        ' Any failing statement falls through to the next line. Because of this, the Monitor.Exit
        ' calls below still run after a failed query, and errors show up only through the Err
        ' object.
        On Error Resume Next
        ' One CSeo instance serves every count lookup this worker makes, across all passes.
        Dim Seo As New CSeo
        Dim index As New baiduindex.GetIndex

        ' myConn is shared by all three workers, so the state check and Open run under its
        ' monitor. Without the lock, two workers starting together could both see Closed and both
        ' call Open.
        Monitor.Enter(myConn)
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Monitor.Exit(myConn)

        ' s1 is raised before the first pass and stays True for as long as the worker loops.
        Me.s1 = True
        ' Each pass walks the whole list from the start. Keywords marked "wait" or "ok" are passed
        ' over without any lookup or pause, so later passes only do work for entries that are
        ' still "".
        Do
            ' Counts only the keywords claimed in this pass. It is what decides whether the worker
            ' keeps looping.
            Dim checknum As Integer = 0
            ' list.Count is read once when the For loop starts, so any item added to list during a
            ' pass is reached on the next pass.
            For i As Integer = 0 To Me.list.Count - 1
                ' The abort request is checked before every keyword. This lets a stop take effect
                ' between keywords instead of at the end of a pass.
                If AbortRequested() Then Exit Sub
                ' IndexConn1 and CheckConn1 belong to this worker alone. They are reopened at
                ' every step because the index branch closes IndexConn1 after a failed Fill.
                If IndexConn1.State = ConnectionState.Closed Then IndexConn1.Open()
                If CheckConn1.State = ConnectionState.Closed Then CheckConn1.Open()

                Dim kw As String = Me.list.Item(i)
                ' Raised for every visit, including keywords that another worker already claimed
                ' or finished.
                Interlocked.Increment(Me.checknum1)

                Dim claimed As Boolean = False
                ' This is a test-and-set under the listkwsinfo1 lock. Example: workers 1 and 2
                ' reach the same keyword; worker 1 gets the lock first and writes "wait", then
                ' worker 2 reads "wait", leaves claimed False and moves on.
                Monitor.Enter(Me.listkwsinfo1)
                If Me.listkwsinfo1(kw) = "" Then
                    Me.listkwsinfo1(kw) = "wait"
                    claimed = True
                End If
                Monitor.Exit(Me.listkwsinfo1)
                If claimed Then
                    ' The count branch and the index branch are gated separately by chkbaidus and
                    ' chkbaidusindex. Either, both or neither may run, and the keyword is marked
                    ' "ok" in every case.
                    If Me.chkbaidus Then
                        Dim sqlstr = "select id,keys,baidunum,adddate from keywords where keys = ?"
                        Dim exist As Boolean
                        Dim id As Integer
                        Dim baidu As String
                        Dim wasadd As Boolean
                        Dim adddate As String

                        ' This one command runs the cache lookup and then the insert or update.
                        ' OLE DB binds ? placeholders by position, so the "@keys"-style names are
                        ' ignored and the order in which parameters are added must match the SQL.
                        Dim myCommand As New OleDb.OleDbCommand(sqlstr, myConn)
                        myCommand.Connection = myConn
                        myCommand.CommandText = sqlstr
                        ' The trimmed keyword is used for the keywords table, while the untrimmed
                        ' kw goes to GetBaidu, SetKwsInfos1 and the SQL Server lookups.
                        myCommand.Parameters.AddWithValue("@keys", Trim(kw))

                        ' Holding the shared connection's monitor stops another worker from
                        ' issuing a command on myConn while this reader is open. The reader is
                        ' closed before the monitor is released.
                        Monitor.Enter(myCommand.Connection)
                        Dim mystate = myCommand.ExecuteReader
                        ' Only the first matching row is read, even if the keywords table holds
                        ' the same key more than once.
                        mystate.Read()
                        ' When no cached row exists, baidu "-1" forces a fresh fetch, and wasadd
                        ' selects an insert rather than an update later on.
                        If Not mystate.HasRows Then
                            exist = False
                            baidu = "-1"
                            wasadd = True
                            adddate = ""
                        Else
                            wasadd = False
                            id = mystate.Item(0)
                            exist = True
                            ' A NULL count becomes "-1", which forces a fresh fetch. A NULL date
                            ' also becomes "-1".
                            baidu = IIf(IsDBNull(mystate.Item(2)), "-1", mystate.Item(2))
                            adddate = IIf(IsDBNull(mystate.Item(3)), "-1", mystate.Item(3))
                            ' A stored count of "-" is treated the same as no count.
                            If baidu.Trim = "-" Then baidu = "-1"
                        End If
                        ' Clears any error raised while reading the row, so that it does not reach
                        ' the Err.Description check in the index branch and close IndexConn1
                        ' there.
                        Err.Clear()
                        mystate.Close()
                        Monitor.Exit(myCommand.Connection)
                        ' A fresh count is fetched when nothing usable is cached, or when the
                        ' cached row is 2 or more calendar days old. With adddate one day ago,
                        ' DateDiff gives 1 and the cached count is kept. With adddate five days
                        ' ago it gives 5, and the count is fetched again.
                        If baidu = "-1" Or DateDiff("d", CDate(adddate), Date.Today) >= 2 Then
                            ' The fetched value replaces the cached count. When the cache is
                            ' fresh, the cached count is what gets passed on and written back.
                            baidu = Seo.GetBaidu(kw, "")
                        End If
                        ' parentKey is passed when tab1 is 3 or tab2 is 0, and "" is passed
                        ' otherwise. Example: with tab1 = 1 and tab2 = 2, neither test holds, so
                        ' the count is reported with an empty parent.
                        If Me.tab1 = 3 Then
                            SetKwsInfos1(kw, baidu, parentKey)
                        ElseIf Me.tab2 = 0 Then
                            SetKwsInfos1(kw, baidu, parentKey)
                        Else
                            SetKwsInfos1(kw, baidu, "")
                        End If

                        ' The monitor is taken again for the write, because another worker may
                        ' have used myConn since the lookup.
                        Monitor.Enter(myCommand.Connection)
                        ' When adddb is off, nothing is written, so the next run finds no fresh
                        ' cache and fetches the count again.
                        If Me.adddb Then
                            If wasadd Then
                                ' The column order keys, parentkeys, baidunum, adddate matches the
                                ' four parameters added below.
                                sqlstr = "insert into keywords (keys,parentkeys,baidunum,adddate) values (?,?,?,?)"
                                myCommand.CommandText = sqlstr
                                myCommand.Parameters.Clear()
                                myCommand.Parameters.AddWithValue("@keys", Trim(kw))
                                ' If(parentKey, "") stores "" in place of Nothing. The same If
                                ' form guards baidu below.
                                myCommand.Parameters.AddWithValue("@parentkeys", If(parentKey, ""))
                                myCommand.Parameters.AddWithValue("@baidunum", If(baidu, ""))
                                ' Date.Today is converted to text with the current culture, and
                                ' any slashes in it are turned into dashes. Other separators pass
                                ' through unchanged.
                                myCommand.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                myCommand.ExecuteNonQuery()
                            Else
                                ' The row is rewritten only when its stored date is not today.
                                ' Example: adddate one day ago gives DateDiff -1, so the row is
                                ' updated. Since the fetch was skipped for a one-day-old row, the
                                ' same count is stored again with today's date.
                                If DateDiff("d", Date.Today, CDate(adddate)) <> 0 Then
                                    ' The parameters are added in the order baidunum, adddate,
                                    ' keys to match the placeholders.
                                    sqlstr = "update keywords set baidunum = ?,adddate = ? where keys = ?"
                                    myCommand.CommandText = sqlstr
                                    myCommand.Parameters.Clear()
                                    myCommand.Parameters.AddWithValue("@baidunum", If(baidu, ""))
                                    myCommand.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                    myCommand.Parameters.AddWithValue("@keys", Trim(kw))
                                    myCommand.ExecuteNonQuery()
                                End If
                            End If
                        End If
                        Monitor.Exit(myCommand.Connection)
                        myCommand.Dispose()
                    End If
                    ' This branch reads the index from SQL Server on this worker's own IndexConn1,
                    ' so it needs no lock.
                    If Me.chkbaidusindex Then

                        Dim sqlda As New SqlDataAdapter
                        Dim sqlcm As New SqlCommand
                        sqlcm.Connection = IndexConn1
                        ' The timeout is 1200 seconds, so a slow BaseKws lookup can hold this
                        ' worker for up to 20 minutes.
                        sqlcm.CommandTimeout = 1200
                        sqlcm.CommandText = "select monthrank from BaseKws where keyword = @kw"
                        sqlcm.Parameters.AddWithValue("@kw", kw)
                        sqlda.SelectCommand = sqlcm

                        Dim ds As New DataSet
                        ' IndexConn1 was opened at the top of the step, so Fill uses it and leaves
                        ' it open.
                        sqlda.Fill(ds)
                        ' On a failed Fill, IndexConn1 is closed so that the next step reopens it
                        ' from the Closed state.
                        If Err.Description <> "" Then
                            Err.Clear()
                            If IndexConn1.State <> ConnectionState.Closed Then
                                IndexConn1.Close()
                            End If
                        End If

                        Dim dp As DataTable = Nothing
                        Dim baiduindex As String
                        ' monthrank is taken from the first row of the first table. No rows, or a
                        ' stored "0", both lead to the "0" path below.
                        dp = ds.Tables(0)
                        If dp Is Nothing Then
                            baiduindex = "0"
                        ElseIf dp.Rows.Count > 0 Then
                            baiduindex = dp.Rows(0).Item(0).ToString
                        Else
                            baiduindex = "0"
                        End If

                        ' A zero index calls BaseKws.GetBaiduIndexStr, and its string picks the
                        ' path. An empty string reports "0". A string containing ".swf" goes on to
                        ' the kws table check. Any other string also reports "0".
                        If baiduindex = "0" Then
                            Dim strimagepath = BaseKws.GetBaiduIndexStr((kw))
                            If strimagepath <> "" Then
                                ' InStr returns a 1-based position, or 0 when ".swf" does not
                                ' occur in the string.
                                If InStr(strimagepath, ".swf") > 0 Then

                                    Dim rnd As New Random
                                    ' Random.Next(1, 5) excludes the upper bound, so k is 1 to 4
                                    ' and kname is one of "kws1" to "kws4".
                                    Dim k As Integer = rnd.Next(1, 5)
                                    Dim kname = "kws" & k

                                    ' Looks in the kws table, on this worker's CheckConn1, for
                                    ' whether the keyword is already recorded.
                                    Dim checkcm As New SqlCommand()
                                    checkcm.CommandText = "select id from kws where kw = @kw"
                                    checkcm.Parameters.AddWithValue("@kw", kw)
                                    checkcm.Connection = CheckConn1

                                    Dim sq = checkcm.ExecuteReader
                                    sq.Read()

                                    ' listkwsinfo, a separate map from listkwsinfo1, receives
                                    ' kname under its own lock. This happens whether or not the
                                    ' kws row exists.
                                    SyncLock Me.listkwsinfo
                                        listkwsinfo(kw) = kname
                                    End SyncLock
                                    ' The reader is closed before the same command is reused,
                                    ' because a SqlClient connection allows one open reader at a
                                    ' time unless multiple active result sets are enabled.
                                    If sq.HasRows = False Then
                                        sq.Close()

                                        checkcm.CommandText = "insert into kws (kw) values (@kw)"
                                        ' ExecuteNonQuery returns the number of affected rows. A
                                        ' one-row insert returns 1 and reports nothing here; "0"
                                        ' goes to SetKwsInfos only when no row was inserted.
                                        If checkcm.ExecuteNonQuery = 0 Then
                                            Dim indexvalue = "0"
                                            If Me.tab1 = 3 Then
                                                SetKwsInfos(kw, "0", parentKey)
                                            ElseIf Me.tab2 = 0 Then
                                                SetKwsInfos(kw, "0", parentKey)
                                            Else
                                                SetKwsInfos(kw, "0", "")
                                            End If

                                        End If

                                    Else
                                        ' The keyword is already in kws, so only its listkwsinfo
                                        ' entry was set, and SetKwsInfos is not called.
                                        sq.Close()
                                    End If
                                Else
                                    Dim indexvalue = "0"
                                    If Me.tab1 = 3 Then
                                        SetKwsInfos(kw, "0", parentKey)
                                    ElseIf Me.tab2 = 0 Then
                                        SetKwsInfos(kw, "0", parentKey)
                                    Else
                                        SetKwsInfos(kw, "0", "")
                                    End If

                                End If
                            Else
                                Dim indexvalue = "0"
                                If Me.tab1 = 3 Then
                                    SetKwsInfos(kw, "0", parentKey)
                                ElseIf Me.tab2 = 0 Then
                                    SetKwsInfos(kw, "0", parentKey)
                                Else
                                    SetKwsInfos(kw, "0", "")
                                End If

                            End If
                        Else
                            ' A non-zero monthrank is passed on as stored, using the same
                            ' parentKey rule as the count branch.
                            Dim indexvalue = baiduindex
                            If Me.tab1 = 3 Then
                                SetKwsInfos(kw, baiduindex, parentKey)
                            ElseIf Me.tab2 = 0 Then
                                SetKwsInfos(kw, baiduindex, parentKey)
                            Else
                                SetKwsInfos(kw, baiduindex, "")
                            End If

                        End If

                        sqlda.Dispose()
                        sqlcm.Dispose()
                        dp.Dispose()
                    End If
                    ' This write is made outside the lock. The claim guarantees that only this
                    ' worker holds the entry while it is "wait".
                    Me.listkwsinfo1(kw) = "ok"

                    ' NumericUpDown3 holds a pause in seconds, for example 2 gives 2000 ms. The
                    ' pause follows only a claimed keyword, so skipped keywords cost no time.
                    System.Threading.Thread.Sleep(Me.NumericUpDown3.Value * 1000)
                    checknum += 1
                End If

            Next
            ' A pass with no claims means every entry was "wait" or "ok", so the worker lowers s1
            ' and ends its own thread through scheck1.
            If checknum = 0 Then
                Me.s1 = False
                scheck1.Abort()
                Exit Sub
            End If
            checknum = 0
        Loop
    End Sub

    ''' <summary>
    ''' Runs the same steps as CheckKwsInfo1 on IndexConn2, CheckConn2, s2 and scheck2. It shares
    ''' myConn, list, listkwsinfo1, listkwsinfo and checknum1 with the other workers, so the claim
    ''' on listkwsinfo1 is what splits the keywords among them.
    ''' </summary>
    Private Sub CheckKwsInfo2(ByVal parentKey As String)
        On Error Resume Next
        Dim Seo As New CSeo
        Dim index As New baiduindex.GetIndex

        ' Whichever worker gets the monitor first opens myConn. Workers that arrive later see it
        ' already open.
        Monitor.Enter(myConn)
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Monitor.Exit(myConn)
        Me.s2 = True
        Do
            Dim checknum As Integer = 0
            For i As Integer = 0 To Me.list.Count - 1
                ' The abort check runs before any lock is taken, so an exit here never leaves a
                ' monitor held.
                If AbortRequested() Then Exit Sub
                ' These connections belong to this worker only, so the other workers cannot close
                ' or reuse them.
                If IndexConn2.State = ConnectionState.Closed Then IndexConn2.Open()
                If CheckConn2.State = ConnectionState.Closed Then CheckConn2.Open()

                Dim kw As String = Me.list.Item(i)
                ' The same checknum1 counter as the other workers, raised atomically.
                Interlocked.Increment(Me.checknum1)

                Dim claimed As Boolean = False
                ' Locks the same listkwsinfo1 object as the other workers, so their claims on a
                ' keyword are made one at a time.
                Monitor.Enter(Me.listkwsinfo1)
                If Me.listkwsinfo1(kw) = "" Then
                    Me.listkwsinfo1(kw) = "wait"
                    claimed = True
                End If
                Monitor.Exit(Me.listkwsinfo1)
                If claimed Then
                    If Me.chkbaidus Then
                        Dim sqlstr = "select id,keys,baidunum,adddate from keywords where keys = ?"
                        Dim exist As Boolean
                        Dim id As Integer
                        Dim baidu As String
                        Dim wasadd As Boolean
                        Dim adddate As String

                        Dim myCommand As New OleDb.OleDbCommand(sqlstr, myConn)
                        myCommand.Connection = myConn
                        myCommand.CommandText = sqlstr
                        myCommand.Parameters.AddWithValue("@keys", Trim(kw))

                        ' The three workers queue on this monitor, so their OLE DB lookups run one
                        ' after another while network fetches and index lookups run in parallel.
                        Monitor.Enter(myCommand.Connection)
                        Dim mystate = myCommand.ExecuteReader
                        mystate.Read()
                        If Not mystate.HasRows Then
                            exist = False
                            baidu = "-1"
                            wasadd = True
                            adddate = ""
                        Else
                            wasadd = False
                            id = mystate.Item(0)
                            exist = True
                            baidu = IIf(IsDBNull(mystate.Item(2)), "-1", mystate.Item(2))
                            adddate = IIf(IsDBNull(mystate.Item(3)), "-1", mystate.Item(3))
                            If baidu.Trim = "-" Then baidu = "-1"
                        End If
                        Err.Clear()
                        mystate.Close()
                        Monitor.Exit(myCommand.Connection)
                        ' Example: with adddate three days ago, DateDiff gives 3, which is 2 or
                        ' more, so GetBaidu runs even though a cached count exists.
                        If baidu = "-1" Or DateDiff("d", CDate(adddate), Date.Today) >= 2 Then
                            baidu = Seo.GetBaidu(kw, "")
                        End If
                        If Me.tab1 = 3 Then
                            SetKwsInfos1(kw, baidu, parentKey)
                        ElseIf Me.tab2 = 0 Then
                            SetKwsInfos1(kw, baidu, parentKey)
                        Else
                            SetKwsInfos1(kw, baidu, "")
                        End If

                        ' Insert and update are done under the shared monitor, so two workers
                        ' never change the keywords table through myConn at the same time.
                        Monitor.Enter(myCommand.Connection)
                        If Me.adddb Then
                            If wasadd Then
                                sqlstr = "insert into keywords (keys,parentkeys,baidunum,adddate) values (?,?,?,?)"
                                myCommand.CommandText = sqlstr
                                myCommand.Parameters.Clear()
                                myCommand.Parameters.AddWithValue("@keys", Trim(kw))
                                myCommand.Parameters.AddWithValue("@parentkeys", If(parentKey, ""))
                                myCommand.Parameters.AddWithValue("@baidunum", If(baidu, ""))
                                myCommand.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                myCommand.ExecuteNonQuery()
                            Else
                                ' Example: when the cached date is today, DateDiff gives 0 and no
                                ' write is made.
                                If DateDiff("d", Date.Today, CDate(adddate)) <> 0 Then
                                    sqlstr = "update keywords set baidunum = ?,adddate = ? where keys = ?"
                                    myCommand.CommandText = sqlstr
                                    myCommand.Parameters.Clear()
                                    myCommand.Parameters.AddWithValue("@baidunum", If(baidu, ""))
                                    myCommand.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                    myCommand.Parameters.AddWithValue("@keys", Trim(kw))
                                    myCommand.ExecuteNonQuery()
                                End If
                            End If
                        End If
                        Monitor.Exit(myCommand.Connection)
                        myCommand.Dispose()
                    End If
                    If Me.chkbaidusindex Then

                        Dim sqlda As New SqlDataAdapter
                        Dim sqlcm As New SqlCommand
                        sqlcm.Connection = IndexConn2
                        sqlcm.CommandTimeout = 1200
                        sqlcm.CommandText = "select monthrank from BaseKws where keyword = @kw"
                        sqlcm.Parameters.AddWithValue("@kw", kw)
                        sqlda.SelectCommand = sqlcm

                        Dim ds As New DataSet
                        ' Fill runs on IndexConn2, so a slow query here delays only this worker.
                        sqlda.Fill(ds)
                        If Err.Description <> "" Then
                            Err.Clear()
                            If IndexConn2.State <> ConnectionState.Closed Then
                                IndexConn2.Close()
                            End If
                        End If

                        Dim dp As DataTable = Nothing
                        Dim baiduindex As String
                        dp = ds.Tables(0)
                        If dp Is Nothing Then
                            baiduindex = "0"
                        ElseIf dp.Rows.Count > 0 Then
                            baiduindex = dp.Rows(0).Item(0).ToString
                        Else
                            baiduindex = "0"
                        End If

                        ' The cases mirror CheckKwsInfo1: "", a string without ".swf", or a failed
                        ' kws insert report "0", and a non-zero monthrank is reported as stored.
                        If baiduindex = "0" Then
                            Dim strimagepath = BaseKws.GetBaiduIndexStr((kw))
                            If strimagepath <> "" Then
                                If InStr(strimagepath, ".swf") > 0 Then

                                    Dim rnd As New Random
                                    Dim k As Integer = rnd.Next(1, 5)
                                    Dim kname = "kws" & k

                                    Dim checkcm As New SqlCommand()
                                    checkcm.CommandText = "select id from kws where kw = @kw"
                                    checkcm.Parameters.AddWithValue("@kw", kw)
                                    checkcm.Connection = CheckConn2

                                    ' The kws lookup uses CheckConn2, kept separate from
                                    ' IndexConn2, so the index reader and the kws reader never
                                    ' share a connection.
                                    Dim sq = checkcm.ExecuteReader
                                    sq.Read()

                                    SyncLock Me.listkwsinfo
                                        listkwsinfo(kw) = kname
                                    End SyncLock
                                    If sq.HasRows = False Then
                                        sq.Close()

                                        checkcm.CommandText = "insert into kws (kw) values (@kw)"
                                        ' A return of 1 means the keyword was newly added to kws,
                                        ' and no index value is reported for it here.
                                        If checkcm.ExecuteNonQuery = 0 Then
                                            Dim indexvalue = "0"
                                            If Me.tab1 = 3 Then
                                                SetKwsInfos(kw, "0", parentKey)
                                            ElseIf Me.tab2 = 0 Then
                                                SetKwsInfos(kw, "0", parentKey)
                                            Else
                                                SetKwsInfos(kw, "0", "")
                                            End If

                                        End If
                                    Else
                                        sq.Close()
                                    End If
                                Else
                                    Dim indexvalue = "0"
                                    If Me.tab1 = 3 Then
                                        SetKwsInfos(kw, "0", parentKey)
                                    ElseIf Me.tab2 = 0 Then
                                        SetKwsInfos(kw, "0", parentKey)
                                    Else
                                        SetKwsInfos(kw, "0", "")
                                    End If

                                End If
                            Else
                                Dim indexvalue = "0"
                                If Me.tab1 = 3 Then
                                    SetKwsInfos(kw, "0", parentKey)
                                ElseIf Me.tab2 = 0 Then
                                    SetKwsInfos(kw, "0", parentKey)
                                Else
                                    SetKwsInfos(kw, "0", "")
                                End If

                            End If
                        Else
                            Dim indexvalue = baiduindex
                            If Me.tab1 = 3 Then
                                SetKwsInfos(kw, baiduindex, parentKey)
                            ElseIf Me.tab2 = 0 Then
                                SetKwsInfos(kw, baiduindex, parentKey)
                            Else
                                SetKwsInfos(kw, baiduindex, "")
                            End If

                        End If

                        sqlda.Dispose()
                        sqlcm.Dispose()
                        dp.Dispose()
                    End If
                    ' Marks the keyword finished, so neither this worker nor the others will claim
                    ' it on later passes.
                    Me.listkwsinfo1(kw) = "ok"

                    ' The pause is read from NumericUpDown3 at each claimed keyword, so a change
                    ' to the control takes effect from the next keyword on.
                    System.Threading.Thread.Sleep(Me.NumericUpDown3.Value * 1000)
                    checknum += 1
                End If

            Next
            ' Only an empty pass ends this worker. A pass that claimed even one keyword leads to
            ' another full pass.
            If checknum = 0 Then
                Me.s2 = False
                scheck2.Abort()
                Exit Sub
            End If
            checknum = 0
        Loop
    End Sub

    ''' <summary>
    ''' Runs the same steps as CheckKwsInfo2 with IndexConn3, CheckConn3, s3 and scheck3 as its own
    ''' resources.
    ''' </summary>
    Private Sub CheckKwsInfo3(ByVal parentKey As String)
        On Error Resume Next
        Dim Seo As New CSeo
        Dim index As New baiduindex.GetIndex

        ' Opens the shared myConn under its monitor, as the other two workers do.
        Monitor.Enter(myConn)
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Monitor.Exit(myConn)
        Me.s3 = True
        Do
            Dim checknum As Integer = 0
            For i As Integer = 0 To Me.list.Count - 1
                ' Exits between keywords when a stop is requested, leaving s3 True and scheck3
                ' running to the end of this routine.
                If AbortRequested() Then Exit Sub
                If IndexConn3.State = ConnectionState.Closed Then IndexConn3.Open()
                If CheckConn3.State = ConnectionState.Closed Then CheckConn3.Open()

                Dim kw As String = Me.list.Item(i)
                Interlocked.Increment(Me.checknum1)

                Dim claimed As Boolean = False
                ' Only the worker that finds "" claims the keyword. "wait" marks a keyword in
                ' progress in some worker, and "ok" marks one that is finished.
                Monitor.Enter(Me.listkwsinfo1)
                If Me.listkwsinfo1(kw) = "" Then
                    Me.listkwsinfo1(kw) = "wait"
                    claimed = True
                End If
                Monitor.Exit(Me.listkwsinfo1)
                If claimed Then
                    If Me.chkbaidus Then
                        Dim sqlstr = "select id,keys,baidunum,adddate from keywords where keys = ?"
                        Dim exist As Boolean
                        Dim id As Integer
                        Dim baidu As String
                        Dim wasadd As Boolean
                        Dim adddate As String

                        Dim myCommand As New OleDb.OleDbCommand(sqlstr, myConn)
                        myCommand.Connection = myConn
                        myCommand.CommandText = sqlstr
                        myCommand.Parameters.AddWithValue("@keys", Trim(kw))

                        ' Holds myConn's monitor for the read, so the reader is never open while
                        ' another worker runs a command on myConn.
                        Monitor.Enter(myCommand.Connection)
                        Dim mystate = myCommand.ExecuteReader
                        mystate.Read()
                        If Not mystate.HasRows Then
                            exist = False
                            baidu = "-1"
                            wasadd = True
                            adddate = ""
                        Else
                            wasadd = False
                            id = mystate.Item(0)
                            exist = True
                            baidu = IIf(IsDBNull(mystate.Item(2)), "-1", mystate.Item(2))
                            adddate = IIf(IsDBNull(mystate.Item(3)), "-1", mystate.Item(3))
                            If baidu.Trim = "-" Then baidu = "-1"
                        End If
                        Err.Clear()
                        mystate.Close()
                        Monitor.Exit(myCommand.Connection)
                        ' A "-1" count, from no row, a NULL count or "-", always leads to a fresh
                        ' fetch. A usable count is refetched only once it is 2 or more days old.
                        If baidu = "-1" Or DateDiff("d", CDate(adddate), Date.Today) >= 2 Then
                            baidu = Seo.GetBaidu(kw, "")
                        End If
                        If Me.tab1 = 3 Then
                            SetKwsInfos1(kw, baidu, parentKey)
                        ElseIf Me.tab2 = 0 Then
                            SetKwsInfos1(kw, baidu, parentKey)
                        Else
                            SetKwsInfos1(kw, baidu, "")
                        End If

                        Monitor.Enter(myCommand.Connection)
                        ' With adddb on, a new keyword is inserted with today's date, and an
                        ' existing row whose date is not today is updated.
                        If Me.adddb Then
                            If wasadd Then
                                sqlstr = "insert into keywords (keys,parentkeys,baidunum,adddate) values (?,?,?,?)"
                                myCommand.CommandText = sqlstr
                                myCommand.Parameters.Clear()
                                myCommand.Parameters.AddWithValue("@keys", Trim(kw))
                                myCommand.Parameters.AddWithValue("@parentkeys", If(parentKey, ""))
                                myCommand.Parameters.AddWithValue("@baidunum", If(baidu, ""))
                                myCommand.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                myCommand.ExecuteNonQuery()
                            Else
                                If DateDiff("d", Date.Today, CDate(adddate)) <> 0 Then
                                    sqlstr = "update keywords set baidunum = ?,adddate = ? where keys = ?"
                                    myCommand.CommandText = sqlstr
                                    myCommand.Parameters.Clear()
                                    myCommand.Parameters.AddWithValue("@baidunum", If(baidu, ""))
                                    myCommand.Parameters.AddWithValue("@adddate", Replace(Date.Today, "/", "-"))
                                    myCommand.Parameters.AddWithValue("@keys", Trim(kw))
                                    myCommand.ExecuteNonQuery()
                                End If
                            End If
                        End If
                        Monitor.Exit(myCommand.Connection)
                        myCommand.Dispose()
                    End If
                    If Me.chkbaidusindex Then

                        Dim sqlda As New SqlDataAdapter
                        Dim sqlcm As New SqlCommand
                        sqlcm.Connection = IndexConn3
                        sqlcm.CommandTimeout = 1200
                        sqlcm.CommandText = "select monthrank from BaseKws where keyword = @kw"
                        sqlcm.Parameters.AddWithValue("@kw", kw)
                        sqlda.SelectCommand = sqlcm

                        Dim ds As New DataSet
                        sqlda.Fill(ds)
                        ' A non-empty Err.Description after Fill means the lookup failed. The
                        ' connection is closed and then reopened at the next step.
                        If Err.Description <> "" Then
                            Err.Clear()
                            If IndexConn3.State <> ConnectionState.Closed Then
                                IndexConn3.Close()
                            End If
                        End If

                        Dim dp As DataTable = Nothing
                        Dim baiduindex As String
                        dp = ds.Tables(0)
                        If dp Is Nothing Then
                            baiduindex = "0"
                        ElseIf dp.Rows.Count > 0 Then
                            baiduindex = dp.Rows(0).Item(0).ToString
                        Else
                            baiduindex = "0"
                        End If

                        ' Both "0" and no matching row lead to the GetBaiduIndexStr fallback. Any
                        ' other monthrank is reported directly.
                        If baiduindex = "0" Then
                            Dim strimagepath = BaseKws.GetBaiduIndexStr((kw))
                            If strimagepath <> "" Then
                                If InStr(strimagepath, ".swf") > 0 Then

                                    Dim rnd As New Random
                                    Dim k As Integer = rnd.Next(1, 5)
                                    Dim kname = "kws" & k

                                    Dim checkcm As New SqlCommand()
                                    checkcm.CommandText = "select id from kws where kw = @kw"
                                    checkcm.Parameters.AddWithValue("@kw", kw)
                                    checkcm.Connection = CheckConn3

                                    Dim sq = checkcm.ExecuteReader
                                    sq.Read()

                                    ' The kws-name assignment is shared across workers through
                                    ' listkwsinfo and is made under that map's lock.
                                    SyncLock Me.listkwsinfo
                                        listkwsinfo(kw) = kname
                                    End SyncLock
                                    If sq.HasRows = False Then
                                        sq.Close()

                                        checkcm.CommandText = "insert into kws (kw) values (@kw)"
                                        ' Only an insert that affects no rows reports a "0" index
                                        ' for this keyword.
                                        If checkcm.ExecuteNonQuery = 0 Then
                                            Dim indexvalue = "0"
                                            If Me.tab1 = 3 Then
                                                SetKwsInfos(kw, "0", parentKey)
                                            ElseIf Me.tab2 = 0 Then
                                                SetKwsInfos(kw, "0", parentKey)
                                            Else
                                                SetKwsInfos(kw, "0", "")
                                            End If

                                        End If
                                    Else
                                        sq.Close()
                                    End If
                                Else
                                    Dim indexvalue = "0"
                                    If Me.tab1 = 3 Then
                                        SetKwsInfos(kw, "0", parentKey)
                                    ElseIf Me.tab2 = 0 Then
                                        SetKwsInfos(kw, "0", parentKey)
                                    Else
                                        SetKwsInfos(kw, "0", "")
                                    End If

                                End If
                            Else
                                Dim indexvalue = "0"
                                If Me.tab1 = 3 Then
                                    SetKwsInfos(kw, "0", parentKey)
                                ElseIf Me.tab2 = 0 Then
                                    SetKwsInfos(kw, "0", parentKey)
                                Else
                                    SetKwsInfos(kw, "0", "")
                                End If

                            End If
                        Else
                            Dim indexvalue = baiduindex
                            If Me.tab1 = 3 Then
                                SetKwsInfos(kw, baiduindex, parentKey)
                            ElseIf Me.tab2 = 0 Then
                                SetKwsInfos(kw, baiduindex, parentKey)
                            Else
                                SetKwsInfos(kw, baiduindex, "")
                            End If

                        End If

                        sqlda.Dispose()
                        sqlcm.Dispose()
                        dp.Dispose()
                    End If
                    ' After "ok", the status never returns to "" within this routine, so each
                    ' claimed keyword is handled once per run.
                    Me.listkwsinfo1(kw) = "ok"

                    ' Whole seconds from NumericUpDown3 are multiplied by 1000, for example 5
                    ' becomes 5000 ms, before Thread.Sleep.
                    System.Threading.Thread.Sleep(Me.NumericUpDown3.Value * 1000)
                    checknum += 1
                End If

            Next
            ' With no claims in a full pass, s3 is lowered and scheck3 is aborted, ending this
            ' worker.
            If checknum = 0 Then
                Me.s3 = False
                scheck3.Abort()
                Exit Sub
            End If
            checknum = 0
        Loop
    End Sub
End Class
End Namespace

' Stand-in for the web (stubs/web): web.exe --fennerdb FOLDER builds, from the corpus, the SQL Server database of
' 004_ZalleNix's keyword index as the SqlClient stand-in (stubs/SqlClient) opens it, the SQLite file "fennera.mdf" in
' FOLDER: the table BaseKws that the search-volume checkers read (MainForm.InfoCheckers.vb, "select monthrank from BaseKws where
' keyword = @kw"), a row for each keyword of the corpus pages (the words the engines' related searches and the hot-word
' pages are made of) with the monthly figure that the Baidu index page gives for it (月平均值, Services.vb). The keyword
' compares without case, as SQL Server's default collation does.
Public Class FennerDb
    Public Shared Sub Make(corpusDir As String, outDir As String)
        Dim c = Corpus.Load(corpusDir)
        Using db = LinkDb.Open(Path.Combine(outDir, "fennera.mdf")), t = db.BeginTransaction()
            LinkDb.Exec(db, "create table BaseKws (keyword text collate nocase primary key, monthrank integer)")
            For Each w In c.Pages.SelectMany(Function(p) p.Keywords).Distinct(StringComparer.OrdinalIgnoreCase)
                LinkDb.Exec(db, "insert into BaseKws (keyword, monthrank) values (@p0, @p1)", w, 100 * Services.Mentions(w, c).Sum(Function(x) x.Value))
            Next
            t.Commit()
        End Using
    End Sub
End Class

' Stand-in for the web (stubs/web): web.exe --linkdb FOLDER builds, from the corpus, the two SQL Server databases of
' 005_LinkBuilder as the SqlClient stand-in (stubs/SqlClient) opens them, SQLite files "<Database>.mdf" in FOLDER:
'  links.mdf      the vendor's link index that the backlink analysis (Form1.BacklinkAnalysis.vb, GetData25..32) searches: every page
'                 of the corpus as a row of one of the tables link5..link12 (in turn), its columns by position: id,
'                 page URL, its links '#'-joined, their anchors '~!'-joined (both lists start with their separator, so
'                 item i of the one lines up with item i of the other); addresses without "http://", as the program keeps sites.
'  linkresdb.mdf  the link-resource library (Form1.LinkResources.vb, Button19) from 005_LinkBuilder/src/linkresdb.sql.
Public Class LinkDb
    Public Shared Sub Make(corpusDir As String, sqlFile As String, outDir As String)
        Dim pages = Corpus.Load(corpusDir).Pages
        Using db = Open(Path.Combine(outDir, "links.mdf")), t = db.BeginTransaction()
            For k = 5 To 12
                Exec(db, "create table link" & k & " (id integer primary key, pageurl text, links text, anchors text)")
            Next
            For i = 0 To pages.Count - 1
                Dim p = pages(i)
                Exec(db, "insert into link" & (5 + i Mod 8) & " (pageurl, links, anchors) values (@p0, @p1, @p2)", NoScheme(p.Url),
                     String.Concat(p.Links.Select(Function(l) "#" & NoScheme(l.Url))), String.Concat(p.Links.Select(Function(l) "~!" & l.Anchor)))
            Next
            t.Commit()
        End Using
        Using db = Open(Path.Combine(outDir, "linkresdb.mdf"))
            Exec(db, File.ReadAllText(sqlFile, Encoding.UTF8))
        End Using
    End Sub

    Friend Shared Function Open(file As String) As SqliteConnection
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim db As New SqliteConnection("Data Source=" & file & ";Version=3")
        db.Open()
        Return db
    End Function

    Friend Shared Sub Exec(db As SqliteConnection, sql As String, ParamArray values As Object())
        Using cmd As New SqliteCommand(sql, db)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function NoScheme(url As String) As String
        Return If(url.StartsWith("http://", StringComparison.OrdinalIgnoreCase), url.Substring(7), url)
    End Function
End Class

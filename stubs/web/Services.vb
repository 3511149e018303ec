' Stand-in for the web (stubs/web): the services other than search that the programs ask, each page
' computed from the corpus and the request (nothing canned), in the markup and charset that its
' caller's parser reads (shared/notes/hosts.md 1.2; the code is the authority): the vendor's licence
' checks (which always refuse). A service is one Case line in Answer and one function here.

Public Class Services
    ''' <summary>The page computed for this request, or Nothing when the host/path is no service here.</summary>
    Public Shared Function Answer(req As Request, c As Corpus) As Reply
        Dim h = req.Host, p = req.Path.ToLowerInvariant()
        Select Case True
            Case h = "www.softvendor.example" AndAlso p = "/chckusrlgin.asp" : Return Refuse()
            Case h = "login.keyservice.example" AndAlso p = "/checklogin2.asp" : Return Refuse()
            Case h = "www.vendor.example" AndAlso p = "/linkbuilder_user.html" AndAlso req.Query.ContainsKey("u") : Return Refuse()
        End Select
        Return Nothing
    End Function

#Region "Licence"
    ' The licence servers: 003 (Form1.10.vb checkhtmlogin) reads a date as success and "no" as a wrong
    ' name or password; 004 (BaseFun.checkhtmlogin) and 005 (Form1.14.vb checkhtmlogin) read an answer
    ' without "expdate=" as a refusal. No licence exists here, so every login is refused.
    Private Shared Function Refuse() As Reply
        Return Reply.Text("no", "gb2312", "text/plain")
    End Function
#End Region
End Class

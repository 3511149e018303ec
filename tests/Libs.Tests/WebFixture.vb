''' <summary>
''' Starts the web stand-in (stubs/web) on a free loopback port with its own corpus and makes it the
''' proxy of every request, as http_proxy does for the programs. Shared by the "web" collection, so
''' those tests run one after another against one server.
''' </summary>
Public Class WebFixture
    Implements IDisposable

    Public ReadOnly Srv As web.Server
    Private ReadOnly oldProxy As System.Net.IWebProxy

    Public Sub New()
        Dim dir = New System.IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not System.IO.Directory.Exists(System.IO.Path.Combine(dir.FullName, "stubs", "web", "corpus"))
            dir = dir.Parent
        End While
        Dim web = System.IO.Path.Combine(dir.FullName, "stubs", "web")
        Srv = Global.web.Server.Start(0, System.IO.Path.Combine(web, "corpus"), System.IO.Path.Combine(web, "static"))
        oldProxy = System.Net.WebRequest.DefaultWebProxy
        System.Net.WebRequest.DefaultWebProxy = New System.Net.WebProxy("127.0.0.1", Srv.Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        System.Net.WebRequest.DefaultWebProxy = oldProxy
        Srv.Stop()
    End Sub
End Class

<CollectionDefinition("web")>
Public Class WebCollection
    Implements ICollectionFixture(Of WebFixture)
End Class

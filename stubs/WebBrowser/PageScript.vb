' Part of the stand-in for System.Windows.Forms.WebBrowser (WebBrowser.vb): a page's script, run through Jint with
' just what the pages use: the page's own inline <script> blocks (its functions), document.getElementById(id) with
' its value read and written, and a button's onclick run on InvokeMember("click"). A script error is passed over,
' as the control does with ScriptErrorsSuppressed.

Namespace Global.System.Windows.Forms

    Friend NotInheritable Class PageScript
        Private ReadOnly _engine As New Jint.Engine()

        Friend Sub New(ByVal doc As HtmlDocument)
            _engine.SetValue("document", New ScriptDocument(doc))
            For Each s As HtmlElement In doc.GetElementsByTagName("script")
                If s.GetAttribute("src") = "" Then Run(s.Node.InnerHtml)
            Next
        End Sub

        Friend Sub Run(ByVal code As String)
            Try
                _engine.Execute(code)
            Catch ex As Exception
                Global.System.Diagnostics.Debug.WriteLine("script: " & ex.Message)
            End Try
        End Sub
    End Class

    ' The page's document as its script sees it.
    Public NotInheritable Class ScriptDocument
        Private ReadOnly _doc As HtmlDocument

        Friend Sub New(ByVal doc As HtmlDocument)
            _doc = doc
        End Sub

        Public Function getElementById(ByVal id As String) As ScriptElement
            Dim el As HtmlElement = _doc.GetElementById(id)
            Return If(el Is Nothing, Nothing, New ScriptElement(el))
        End Function
    End Class

    ' An element as the page's script sees it: its value.
    Public NotInheritable Class ScriptElement
        Private ReadOnly _el As HtmlElement

        Friend Sub New(ByVal el As HtmlElement)
            _el = el
        End Sub

        Public Property value() As String
            Get
                Return _el.GetAttribute("value")
            End Get
            Set(ByVal v As String)
                _el.SetAttribute("value", v)
            End Set
        End Property
    End Class

End Namespace

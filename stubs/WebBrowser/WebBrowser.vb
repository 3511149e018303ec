' Use: <Compile Include="..\..\stubs\WebBrowser\*.vb" LinkBase="stubs\WebBrowser" /> plus <PackageReference Include="HtmlAgilityPack" Version="1.11.72" />
'   and <PackageReference Include="Jint" Version="4.18.0" />.
'   Import items it needs: System.Collections.Generic, System.ComponentModel, System.Drawing, System.IO, System.Net, System.Text,
'   System.Text.RegularExpressions, System.Threading and the alias HAP = HtmlAgilityPack.
' Stand-in for System.Windows.Forms.WebBrowser and its document model (HtmlDocument, HtmlElement,
' HtmlElementCollection, HtmlWindow, HtmlWindowCollection and their event args). Mono's WebBrowser has no
' engine here, so this plain control fetches the page itself (http through HttpWebRequest, so the proxy that
' the program runs behind answers; local files from disk), parses it with HtmlAgilityPack, raises
' DocumentCompleted on the UI thread and shows the page's text, with its boxes and buttons as controls (PageView.vb).
' Elements read and write attributes and inner HTML; InvokeMember("click") runs the element's onclick through the
' page's own script (PageScript.vb) and raises the document's Click with that element active.
' The types sit in System.Windows.Forms in the program's own source, so they win over the framework's.

Namespace Global.System.Windows.Forms

    ''' <summary>
    ''' Navigate and Refresh both go through Start, which loads the page on a background thread into
    ''' a fresh LoadResult while a 10 ms UI timer polls for its document. Only the LoadResult still
    ''' held as pending is taken up, so a later navigation replaces an earlier one and the earlier
    ''' result is dropped. Once taken, the document and its frame documents get the browser as owner
    ''' and are shown, and DocumentCompleted follows only for a navigation. Element writes reach
    ''' WebBrowser.DocChanged through HtmlDocument.Changed. DocChanged moves to the UI thread and
    ''' either syncs the shown controls or rebuilds the view once per burst of changes. Each
    ''' document wraps a node only once, so repeated lookups of one node give the same HtmlElement
    ''' object.
    ''' </summary>
    Public Delegate Sub WebBrowserDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
    Public Delegate Sub HtmlElementEventHandler(ByVal sender As Object, ByVal e As HtmlElementEventArgs)

    Public Class WebBrowserDocumentCompletedEventArgs
        Inherits EventArgs
        Private ReadOnly _url As Uri
        Public Sub New(ByVal url As Uri)
            _url = url
        End Sub
        Public ReadOnly Property Url() As Uri
            Get
                Return _url
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries no data here, unlike the framework's HtmlElementEventArgs, which reports the mouse
    ''' position, the pressed modifier keys and the elements involved.
    ''' </summary>
    Public Class HtmlElementEventArgs
        Inherits EventArgs
    End Class

    Public Class WebBrowser
        Inherits Control

        Private _url As Uri
        Private _doc As HtmlDocument
        Private ReadOnly _poll As New Timer()
        Private _pending As LoadResult
        Private _raise As Boolean
        Private _view As PageView

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
        ''' <summary>
        ''' Never raised here, whereas the real control raises it before a new browser window opens,
        ''' so a handler that cancels new windows is never called.
        ''' </summary>
        Public Event NewWindow As CancelEventHandler

        Public Sub New()
            Me.BackColor = Color.White
            Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            _poll.Interval = 10
            AddHandler _poll.Tick, AddressOf Poll_Tick
        End Sub

        ''' <summary>
        ''' Has no effect here, because a script error is always written to debug output and passed
        ''' over. The real control shows script error dialogs when this is False.
        ''' </summary>
        Public Property ScriptErrorsSuppressed As Boolean

        Public ReadOnly Property Document() As HtmlDocument
            Get
                Return _doc
            End Get
        End Property

        Public Property Url() As Uri
            Get
                Return _url
            End Get
            Set(ByVal value As Uri)
                If value IsNot Nothing Then Navigate(value)
            End Set
        End Property

        Public Sub Navigate(ByVal urlString As String)
            Navigate(ToUri(urlString))
        End Sub

        Public Sub Navigate(ByVal url As Uri)
            Start(url, True)
        End Sub

        ' Reloads the page; like the real control, a refresh raises no DocumentCompleted. (Shadows, so that
        ' the toolkit's own repaint calls through Control do not reload it.)
        Public Shadows Sub Refresh()
            If _url IsNot Nothing Then Start(_url, False)
            MyBase.Refresh()
        End Sub

        Private Sub Start(ByVal url As Uri, ByVal raise As Boolean)
            _url = url
            Dim result As New LoadResult With {.Url = url}
            _pending = result
            _raise = raise
            Dim t As New Thread(Sub() result.Doc = HtmlDocument.Load(url, 0))
            t.IsBackground = True
            t.Start()
            _poll.Start()
        End Sub

        Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs)
            Dim result As LoadResult = _pending
            If result Is Nothing Then
                _poll.Stop()
                Return
            End If
            If result.Doc Is Nothing Then Return
            _poll.Stop()
            _pending = Nothing
            result.Doc.SetOwner(Me)
            _doc = result.Doc
            ShowPage()
            ' Raised once per navigation, after the page and all its frames have loaded. The real
            ' control also raises DocumentCompleted for each frame document.
            If _raise Then RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(result.Url))
        End Sub

        ' A path (with "\" or "/") becomes a file URL, as the real control does with a path.
        Friend Shared Function ToUri(ByVal s As String) As Uri
            If s Is Nothing Then s = ""
            Dim u As Uri = Nothing
            If s.Contains("://") OrElse s.StartsWith("about:", StringComparison.OrdinalIgnoreCase) Then
                If Uri.TryCreate(s, UriKind.Absolute, u) Then Return u
            End If
            Dim p As String = s.Replace("\", "/")
            Try
                Return New Uri(Path.GetFullPath(p))
            Catch ex As Exception
                Return New Uri("about:blank")
            End Try
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _doc Is Nothing OrElse _doc.Body Is Nothing OrElse _view IsNot Nothing Then Return
            TextRenderer.DrawText(e.Graphics, _doc.Body.VisibleText(), Font, New Rectangle(4, 4, Width - 8, Height - 8), ForeColor, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _poll.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' A page with boxes or buttons is shown as controls (PageView); any other is painted as text.
        Private Sub ShowPage()
            If _view IsNot Nothing Then
                Controls.Remove(_view)
                _view.Dispose()
                _view = Nothing
            End If
            If _doc IsNot Nothing AndAlso PageView.HasControls(_doc) Then
                _view = New PageView(_doc, Math.Max(Width, 400))
                Controls.Add(_view)
            End If
            Invalidate()
        End Sub

        ' A page's element changed from code: the shown values follow; a changed structure (inner HTML, style) is
        ' shown anew once the code that changed it has returned.
        Private _reshow As Boolean
        Friend Sub DocChanged(ByVal whole As Boolean)
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(Sub() DocChanged(whole)))
                Return
            End If
            If _view Is Nothing Then
                If whole AndAlso _doc IsNot Nothing AndAlso PageView.HasControls(_doc) Then Reshow() Else Invalidate()
            ElseIf whole Then
                Reshow()
            Else
                _view.Sync()
            End If
        End Sub

        Private Sub Reshow()
            If _reshow OrElse Not IsHandleCreated Then Return
            _reshow = True
            BeginInvoke(New MethodInvoker(Sub()
                                              _reshow = False
                                              ShowPage()
                                          End Sub))
        End Sub

        Private Class LoadResult
            Public Url As Uri
            Public Doc As HtmlDocument
        End Class
    End Class

    Public NotInheritable Class HtmlDocument
        Friend ReadOnly Node As HAP.HtmlDocument
        Private ReadOnly _elements As New Dictionary(Of HAP.HtmlNode, HtmlElement)
        Private ReadOnly _window As HtmlWindow
        Private _active As HtmlElement
        Friend Owner As WebBrowser
        Private _script As PageScript

        Public Event Click As HtmlElementEventHandler

        Private Sub New(ByVal html As String, ByVal url As Uri, ByVal name As String, ByVal depth As Integer)
            Node = New HAP.HtmlDocument()
            Node.LoadHtml(html)
            If Node.DocumentNode.SelectSingleNode("//body") Is Nothing Then
                Node.LoadHtml("<html><head></head><body>" & html & "</body></html>")
            End If
            Dim frames As New List(Of HtmlWindow)
            For Each f As HAP.HtmlNode In Node.DocumentNode.Descendants()
                If f.Name = "iframe" OrElse f.Name = "frame" Then
                    Dim src As String = f.GetAttributeValue("src", "")
                    Dim fu As Uri = Nothing
                    If src = "" OrElse Not Uri.TryCreate(url, src, fu) Then fu = New Uri("about:blank")
                    Dim fname As String = f.GetAttributeValue("name", f.GetAttributeValue("id", ""))
                    frames.Add(Load(fu, depth + 1, fname).Window)
                End If
            Next
            _window = New HtmlWindow(Me, name, frames)
        End Sub

        ' Fetches and parses a page; a page that cannot be had gives an empty document.
        Friend Shared Function Load(ByVal url As Uri, ByVal depth As Integer, Optional ByVal name As String = "") As HtmlDocument
            Dim html As String = ""
            If depth < 5 Then
                Try
                    If url.IsFile Then
                        html = Decode(File.ReadAllBytes(url.LocalPath), Nothing)
                    ElseIf url.Scheme = Uri.UriSchemeHttp OrElse url.Scheme = Uri.UriSchemeHttps Then
                        Dim req As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                        Using resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
                            Using s As Stream = resp.GetResponseStream(), ms As New MemoryStream()
                                s.CopyTo(ms)
                                html = Decode(ms.ToArray(), resp.CharacterSet)
                            End Using
                        End Using
                    End If
                Catch ex As Exception
                    html = ""
                End Try
            End If
            Return New HtmlDocument(html, url, name, depth)
        End Function

        ' The charset comes from the header, else the page's meta tag, else UTF-8 when the bytes are valid, else GB2312.
        Private Shared Function Decode(ByVal bytes() As Byte, ByVal charset As String) As String
            Dim enc As Encoding = Nothing
            If String.IsNullOrEmpty(charset) OrElse charset.Equals("ISO-8859-1", StringComparison.OrdinalIgnoreCase) Then
                Dim head As String = Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 2048))
                Dim m = Regex.Match(head, "charset\s*=\s*[""']?([\w\-]+)", RegexOptions.IgnoreCase)
                charset = If(m.Success, m.Groups(1).Value, Nothing)
            End If
            Try
                If Not String.IsNullOrEmpty(charset) Then enc = Encoding.GetEncoding(charset)
            Catch ex As Exception
                enc = Nothing
            End Try
            If enc Is Nothing Then
                Try
                    Return New UTF8Encoding(False, True).GetString(bytes).TrimStart(ChrW(&HFEFF))
                Catch ex As DecoderFallbackException
                    enc = Encoding.GetEncoding("gb2312")
                End Try
            End If
            Return enc.GetString(bytes).TrimStart(ChrW(&HFEFF))
        End Function

        Friend Function Wrap(ByVal n As HAP.HtmlNode) As HtmlElement
            If n Is Nothing Then Return Nothing
            Dim el As HtmlElement = Nothing
            If Not _elements.TryGetValue(n, el) Then
                el = New HtmlElement(Me, n)
                _elements(n) = el
            End If
            Return el
        End Function

        Friend Function Collect(ByVal match As Func(Of HAP.HtmlNode, Boolean)) As HtmlElementCollection
            Dim list As New List(Of HtmlElement)
            For Each n As HAP.HtmlNode In Node.DocumentNode.Descendants()
                If n.NodeType = HAP.HtmlNodeType.Element AndAlso match(n) Then list.Add(Wrap(n))
            Next
            Return New HtmlElementCollection(list)
        End Function

        Public ReadOnly Property All() As HtmlElementCollection
            Get
                Return Collect(Function(n) True)
            End Get
        End Property

        Public Function GetElementsByTagName(ByVal tagName As String) As HtmlElementCollection
            Return Collect(Function(n) String.Equals(n.Name, tagName, StringComparison.OrdinalIgnoreCase))
        End Function

        ' Like the control's engine, an id is looked up first, then the same word as a name.
        Public Function GetElementById(ByVal id As String) As HtmlElement
            Dim byId As HtmlElementCollection = Collect(Function(n) String.Equals(n.GetAttributeValue("id", CStr(Nothing)), id))
            If byId.Count > 0 Then Return byId(0)
            Dim byName As HtmlElementCollection = Collect(Function(n) String.Equals(n.GetAttributeValue("name", CStr(Nothing)), id))
            If byName.Count > 0 Then Return byName(0)
            Return Nothing
        End Function

        Public ReadOnly Property Body() As HtmlElement
            Get
                Return Wrap(Node.DocumentNode.SelectSingleNode("//body"))
            End Get
        End Property

        ' The focused element; the body when none is.
        Public ReadOnly Property ActiveElement() As HtmlElement
            Get
                If _active IsNot Nothing Then Return _active
                Return Body
            End Get
        End Property

        Public ReadOnly Property Window() As HtmlWindow
            Get
                Return _window
            End Get
        End Property

        Friend Sub SetActive(ByVal el As HtmlElement)
            _active = el
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, New HtmlElementEventArgs())
        End Sub

        Friend Sub Changed(Optional ByVal whole As Boolean = False)
            If Owner IsNot Nothing Then Owner.DocChanged(whole)
        End Sub

        Friend Sub SetOwner(ByVal browser As WebBrowser)
            Owner = browser
            For Each w As HtmlWindow In _window.Frames
                w.Document.SetOwner(browser)
            Next
        End Sub

        ' Runs a piece of the page's script (an onclick), the page's own scripts loaded first.
        Friend Sub RunScript(ByVal code As String)
            If _script Is Nothing Then _script = New PageScript(Me)
            _script.Run(code)
        End Sub
    End Class

    Public NotInheritable Class HtmlElement
        Private ReadOnly _doc As HtmlDocument
        Private ReadOnly _node As HAP.HtmlNode
        Private Shared ReadOnly BoolAttrs As String() = {"checked", "disabled", "selected", "readonly", "multiple"}

        Friend Sub New(ByVal doc As HtmlDocument, ByVal node As HAP.HtmlNode)
            _doc = doc
            _node = node
        End Sub

        Public ReadOnly Property Document() As HtmlDocument
            Get
                Return _doc
            End Get
        End Property

        Public ReadOnly Property TagName() As String
            Get
                Return _node.Name.ToUpperInvariant()
            End Get
        End Property

        Public Property Id() As String
            Get
                Return _node.GetAttributeValue("id", "")
            End Get
            Set(ByVal value As String)
                _node.SetAttributeValue("id", value)
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _node.GetAttributeValue("name", "")
            End Get
            Set(ByVal value As String)
                _node.SetAttributeValue("name", value)
            End Set
        End Property

        Public Property InnerHtml() As String
            Get
                Return _node.InnerHtml
            End Get
            Set(ByVal value As String)
                _node.InnerHtml = value
                _doc.Changed(True)
            End Set
        End Property

        Public Property Style() As String
            Get
                Return _node.GetAttributeValue("style", "")
            End Get
            Set(ByVal value As String)
                _node.SetAttributeValue("style", value)
                _doc.Changed(True)
            End Set
        End Property

        ' As in the control: a missing attribute reads as "", a flag such as checked as "True"/"False",
        ' and a textarea's value is its text.
        Public Function GetAttribute(ByVal attributeName As String) As String
            Dim a As String = attributeName.ToLowerInvariant()
            If Array.IndexOf(BoolAttrs, a) >= 0 Then Return If(_node.Attributes(a) IsNot Nothing, "True", "False")
            If a = "value" AndAlso _node.Name = "textarea" Then Return HAP.HtmlEntity.DeEntitize(_node.InnerHtml)
            Dim v As String = _node.GetAttributeValue(a, "")
            Return HAP.HtmlEntity.DeEntitize(v)
        End Function

        Public Sub SetAttribute(ByVal attributeName As String, ByVal value As String)
            Store(attributeName, value)
            _doc.Changed(attributeName.Equals("style", StringComparison.OrdinalIgnoreCase))
        End Sub

        ' Writes an attribute without telling the browser (a shown control writing back what the user typed). The
        ' text is stored as markup, every &, <, > and quote escaped, so that GetAttribute gives back what was stored.
        Friend Sub Store(ByVal attributeName As String, ByVal value As String)
            Dim a As String = attributeName.ToLowerInvariant()
            If Array.IndexOf(BoolAttrs, a) >= 0 Then
                If value Is Nothing OrElse value = "" OrElse value.Equals("false", StringComparison.OrdinalIgnoreCase) Then
                    _node.Attributes.Remove(a)
                Else
                    _node.SetAttributeValue(a, a)
                End If
            ElseIf a = "value" AndAlso _node.Name = "textarea" Then
                _node.InnerHtml = Escape(value)
            Else
                _node.SetAttributeValue(a, Escape(value))
            End If
        End Sub

        Private Shared Function Escape(ByVal value As String) As String
            Return If(value, "").Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
        End Function

        Friend ReadOnly Property Node() As HAP.HtmlNode
            Get
                Return _node
            End Get
        End Property

        ''' <summary>
        ''' Only records the element as the document's ActiveElement. Unlike the real
        ''' HtmlElement.Focus, it moves no keyboard focus.
        ''' </summary>
        Public Sub Focus()
            _doc.SetActive(Me)
        End Sub

        ' "click" makes the element active, ticks a checkbox or radio button, runs the element's onclick and raises
        ' the document's Click.
        Public Function InvokeMember(ByVal methodName As String, ByVal ParamArray parameter() As Object) As Object
            ' Only "click" and "focus" do anything here, and the result is always Nothing. The
            ' real InvokeMember calls any method of the DOM element by name and returns its
            ' result.
            Select Case methodName.ToLowerInvariant()
                Case "click"
                    _doc.SetActive(Me)
                    Dim t As String = _node.GetAttributeValue("type", "").ToLowerInvariant()
                    If _node.Name = "input" AndAlso t = "checkbox" Then
                        SetAttribute("checked", CStr(GetAttribute("checked") = "False"))
                    ElseIf _node.Name = "input" AndAlso t = "radio" Then
                        SetAttribute("checked", "checked")
                    End If
                    Dim onclick As String = _node.GetAttributeValue("onclick", "")
                    If onclick <> "" Then _doc.RunScript(HAP.HtmlEntity.DeEntitize(onclick))
                    _doc.RaiseClick()
                Case "focus"
                    Focus()
            End Select
            Return Nothing
        End Function

        ' The element's visible text, for the control's own painting.
        Friend Function VisibleText() As String
            Dim sb As New StringBuilder()
            AppendText(_node, sb)
            Return Regex.Replace(sb.ToString(), "[ \t]*\n[\s]*", vbLf).Trim()
        End Function

        Private Shared Sub AppendText(ByVal n As HAP.HtmlNode, ByVal sb As StringBuilder)
            Select Case n.NodeType
                Case HAP.HtmlNodeType.Text
                    sb.Append(Regex.Replace(HAP.HtmlEntity.DeEntitize(n.InnerText), "\s+", " "))
                Case HAP.HtmlNodeType.Element
                    If n.Name = "script" OrElse n.Name = "style" OrElse n.Name = "head" Then Return
                    If n.GetAttributeValue("style", "").Replace(" ", "").ToLowerInvariant().Contains("display:none") Then Return
                    If n.Name = "br" OrElse n.Name = "p" OrElse n.Name = "div" OrElse n.Name = "tr" OrElse n.Name = "li" Then sb.Append(vbLf)
                    For Each c As HAP.HtmlNode In n.ChildNodes
                        AppendText(c, sb)
                    Next
            End Select
        End Sub
    End Class

    Public NotInheritable Class HtmlElementCollection
        Implements IEnumerable
        Private ReadOnly _items As List(Of HtmlElement)

        Friend Sub New(ByVal items As List(Of HtmlElement))
            _items = items
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As HtmlElement
            Get
                Return _items(index)
            End Get
        End Property

        ' By name or id, the first that has it.
        Default Public ReadOnly Property Item(ByVal elementId As String) As HtmlElement
            Get
                For Each el As HtmlElement In _items
                    If el.Name = elementId OrElse el.Id = elementId Then Return el
                Next
                Return Nothing
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public NotInheritable Class HtmlWindow
        Private ReadOnly _doc As HtmlDocument
        Private ReadOnly _name As String
        Private ReadOnly _frames As HtmlWindowCollection

        Friend Sub New(ByVal doc As HtmlDocument, ByVal name As String, ByVal frames As List(Of HtmlWindow))
            _doc = doc
            _name = name
            _frames = New HtmlWindowCollection(frames)
        End Sub

        Public ReadOnly Property Document() As HtmlDocument
            Get
                Return _doc
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Frames() As HtmlWindowCollection
            Get
                Return _frames
            End Get
        End Property
    End Class

    Public NotInheritable Class HtmlWindowCollection
        Implements IEnumerable
        Private ReadOnly _items As List(Of HtmlWindow)

        Friend Sub New(ByVal items As List(Of HtmlWindow))
            _items = items
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As HtmlWindow
            Get
                Return _items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal windowId As String) As HtmlWindow
            Get
                For Each w As HtmlWindow In _items
                    If w.Name = windowId Then Return w
                Next
                Return Nothing
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

End Namespace

' Part of the stand-in for System.Windows.Forms.WebBrowser (WebBrowser.vb): how a page with boxes and buttons is
' shown. Its text runs in page order as labels; each visible <input> of type text or password is a TextBox (password
' characters for password), a checkbox a CheckBox, a button or submit a Button, a textarea and the editor frame
' (the frame named HtmlEditor) a multi-line box, the frame's holding its body's inner HTML. An edit is written back
' to its element (value, checked, the body's InnerHtml); a button's click is the element's InvokeMember("click").
' Hidden inputs stay hidden. No layout engine: text and controls run left to right, a new line at a line break or
' block.

Namespace Global.System.Windows.Forms

    ''' <summary>
    ''' Builds the panel in one recursive Walk over the body, run from the constructor. Text nodes
    ''' collect in a buffer that becomes a label only when a control or a block boundary flushes it.
    ''' Make creates each control, wires its edits back to its element and records the pair for
    ''' Sync. Placement keeps a cursor (_x, _y) and the tallest item of the current row in _row, and
    ''' NewRow moves _y down only when something sits on the row, so blocks in a row add no empty
    ''' rows. Sync sets _syncing while it copies element values into the controls, so their change
    ''' handlers do not write those values straight back.
    ''' </summary>
    Friend NotInheritable Class PageView
        Inherits Panel

        Private Shared ReadOnly Blocks As String() = {"br", "p", "div", "tr", "li", "form", "table", "h1", "h2", "h3", "h4", "ul", "ol"}
        Private Const EditorFrame As String = "HtmlEditor"
        Private ReadOnly _width As Integer
        Private ReadOnly _text As New StringBuilder()
        Private ReadOnly _bound As New List(Of KeyValuePair(Of Control, HtmlElement))
        Private _x As Integer = 4
        Private _y As Integer = 4
        Private _row As Integer
        Private _syncing As Boolean

        Friend Sub New(ByVal doc As HtmlDocument, ByVal width As Integer)
            Dock = DockStyle.Fill
            AutoScroll = True
            BackColor = Color.White
            _width = width
            SuspendLayout()
            If doc.Body IsNot Nothing Then Walk(doc, doc.Body.Node)
            NewLine()
            ResumeLayout()
        End Sub

        ' Whether a page has anything visible to type into or press.
        Friend Shared Function HasControls(ByVal doc As HtmlDocument) As Boolean
            Return doc.Body IsNot Nothing AndAlso Any(doc.Body.Node)
        End Function

        Private Shared Function Any(ByVal n As HAP.HtmlNode) As Boolean
            If n.NodeType <> HAP.HtmlNodeType.Element OrElse Hidden(n) Then Return False
            If Kind(n) <> "" Then Return True
            For Each c As HAP.HtmlNode In n.ChildNodes
                If Any(c) Then Return True
            Next
            Return False
        End Function

        Private Shared Function Hidden(ByVal n As HAP.HtmlNode) As Boolean
            Return n.Name = "script" OrElse n.Name = "style" OrElse n.Name = "head" OrElse
                n.GetAttributeValue("style", "").Replace(" ", "").ToLowerInvariant().Contains("display:none")
        End Function

        ' What an element is shown as: "text", "password", "checkbox", "button", "textarea", "editor", or "" (as text).
        Private Shared Function Kind(ByVal n As HAP.HtmlNode) As String
            Select Case n.Name
                Case "input"
                    Dim t As String = n.GetAttributeValue("type", "text").ToLowerInvariant()
                    If t = "" OrElse t = "text" OrElse t = "password" OrElse t = "checkbox" Then Return If(t = "", "text", t)
                    If t = "button" OrElse t = "submit" Then Return "button"
                Case "textarea"
                    Return "textarea"
                Case "iframe", "frame"
                    If n.GetAttributeValue("name", n.GetAttributeValue("id", "")) = EditorFrame Then Return "editor"
            End Select
            Return ""
        End Function

        Private Sub Walk(ByVal doc As HtmlDocument, ByVal n As HAP.HtmlNode)
            If n.NodeType = HAP.HtmlNodeType.Text Then
                _text.Append(Regex.Replace(HAP.HtmlEntity.DeEntitize(n.InnerText), "\s+", " "))
                Return
            End If
            If n.NodeType <> HAP.HtmlNodeType.Element OrElse Hidden(n) Then Return
            Dim k As String = Kind(n)
            If k <> "" Then
                Place(Make(doc, n, k))
                Return
            End If
            Dim block As Boolean = Array.IndexOf(Blocks, n.Name) >= 0
            If block Then NewLine()
            For Each c As HAP.HtmlNode In n.ChildNodes
                Walk(doc, c)
            Next
            If block AndAlso n.Name <> "br" Then NewLine()
        End Sub

        Private Function Make(ByVal doc As HtmlDocument, ByVal n As HAP.HtmlNode, ByVal k As String) As Control
            Dim el As HtmlElement = doc.Wrap(n)
            Dim c As Control
            Select Case k
                Case "checkbox"
                    Dim cb As New CheckBox With {.Size = New Size(20, 22), .Checked = el.GetAttribute("checked") = "True"}
                    AddHandler cb.CheckedChanged, Sub() If Not _syncing Then el.Store("checked", CStr(cb.Checked))
                    c = cb
                Case "button"
                    Dim b As New Button With {.Text = el.GetAttribute("value"), .UseMnemonic = False}
                    b.Size = New Size(TextRenderer.MeasureText(b.Text, Font).Width + 24, 25)
                    AddHandler b.Click, Sub() el.InvokeMember("click")
                    c = b
                Case "editor"
                    Dim w As HtmlWindow = doc.Window.Frames(n.GetAttributeValue("name", n.GetAttributeValue("id", "")))
                    If w Is Nothing OrElse w.Document.Body Is Nothing Then Return Nothing
                    el = w.Document.Body
                    Dim box As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Size = New Size(_width - 16, 240), .Text = el.InnerHtml, .Tag = k}
                    Dim body As HtmlElement = el
                    AddHandler box.TextChanged, Sub() If Not _syncing Then body.Node.InnerHtml = box.Text
                    c = box
                Case Else
                    Dim box As New TextBox With {.Text = el.GetAttribute("value"), .Tag = k}
                    If k = "password" Then box.PasswordChar = "*"c
                    If k = "textarea" Then
                        box.Multiline = True
                        box.ScrollBars = ScrollBars.Vertical
                        box.Size = New Size(Math.Min(_width - 16, 480), 90)
                    Else
                        box.Width = 160
                    End If
                    AddHandler box.TextChanged, Sub() If Not _syncing Then el.Store("value", box.Text)
                    c = box
            End Select
            _bound.Add(New KeyValuePair(Of Control, HtmlElement)(c, el))
            Return c
        End Function

        ' The shown values follow their elements after the code has written them.
        Friend Sub Sync()
            _syncing = True
            For Each kv As KeyValuePair(Of Control, HtmlElement) In _bound
                If TypeOf kv.Key Is CheckBox Then
                    CType(kv.Key, CheckBox).Checked = kv.Value.GetAttribute("checked") = "True"
                ElseIf TypeOf kv.Key Is TextBox Then
                    Dim v As String = If(CStr(kv.Key.Tag) = "editor", kv.Value.InnerHtml, kv.Value.GetAttribute("value"))
                    If kv.Key.Text <> v Then kv.Key.Text = v
                End If
            Next
            _syncing = False
        End Sub

        Private Sub Place(ByVal c As Control)
            If c Is Nothing Then Return
            FlushText()
            If _x > 4 AndAlso _x + c.Width > _width - 8 Then NewRow()
            c.Location = New Point(_x, _y)
            Controls.Add(c)
            _x += c.Width + 6
            _row = Math.Max(_row, c.Height)
        End Sub

        Private Sub FlushText()
            Dim t As String = _text.ToString().Trim()
            _text.Length = 0
            If t = "" Then Return
            Dim sz As Size = TextRenderer.MeasureText(t, Font, New Size(_width - 16, 0), TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
            If _x > 4 AndAlso _x + sz.Width > _width - 8 Then NewRow()
            Dim l As New Label With {.Text = t, .UseMnemonic = False, .AutoSize = False, .Size = New Size(sz.Width + 4, sz.Height + 2), .Location = New Point(_x, _y + 4)}
            Controls.Add(l)
            _x += l.Width + 4
            _row = Math.Max(_row, l.Height + 4)
        End Sub

        Private Sub NewLine()
            FlushText()
            NewRow()
        End Sub

        Private Sub NewRow()
            If _x > 4 Then _y += _row + 6
            _x = 4
            _row = 0
        End Sub
    End Class

End Namespace

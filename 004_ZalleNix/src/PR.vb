' PageRank of a page, asked from Google's toolbar service over http (written for 004, linked into 003 and 005).
' The toolbar service wants a checksum of "info:<url>" in its ch parameter: "6" and a 32-bit hash (Jenkins' lookup2, seed &HE6359A60).
Namespace Global.seoindex

    Public Class PR

        ' u: the page; n: the toolbar host, -1 the toolbar query host, any other value Google's search host.
        ' Returns the rank (0-10) as text, or "" when the service gives none.
        Public Function GetPageRank(ByVal u As String, ByVal n As Integer) As String
            Try
                Dim q As String = "info:" & u.Trim()
                Dim host As String = IIf(n = -1, "http://toolbarqueries.google.com/tbr", "http://www.google.com/search")
                Dim url As String = host & "?client=navclient-auto&ch=" & CheckHash(q) & "&features=Rank&q=" & Uri.EscapeDataString(q)
                Dim req As Net.HttpWebRequest = Net.WebRequest.Create(url)
                req.Timeout = 10000
                req.UserAgent = "Mozilla/4.0 (compatible; GoogleToolbar 4.0.1019.5266-big; Windows XP 5.1; MSIE 6.0.2900.2180)"
                Dim s As String
                Using res As Net.WebResponse = req.GetResponse()
                    Using sr As New IO.StreamReader(res.GetResponseStream(), Text.Encoding.ASCII)
                        s = sr.ReadToEnd()
                    End Using
                End Using
                Dim i As Integer = s.IndexOf("Rank_")
                If i < 0 Then Return ""
                Dim r As String = s.Substring(i).Split(New Char() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)(0)
                r = r.Substring(r.LastIndexOf(":") + 1).Trim()
                If IsNumeric(r) Then Return r
                Return ""
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Public Shared Function CheckHash(ByVal q As String) As String
            Dim k() As Byte = Text.Encoding.UTF8.GetBytes(q)
            Dim a As ULong = &H9E3779B9UL, b As ULong = &H9E3779B9UL, c As ULong = &HE6359A60UL
            Dim p As Integer = 0, len As Integer = k.Length
            While len >= 12
                a = W(a + Word(k, p))
                b = W(b + Word(k, p + 4))
                c = W(c + Word(k, p + 8))
                Mix(a, b, c)
                p += 12
                len -= 12
            End While
            c = W(c + CULng(k.Length))
            ' The last 1-11 bytes; c's lowest byte is kept for the length.
            For i As Integer = len - 1 To 0 Step -1
                Dim v As ULong = k(p + i)
                If i >= 8 Then
                    c = W(c + (v << (8 * (i - 7))))
                ElseIf i >= 4 Then
                    b = W(b + (v << (8 * (i - 4))))
                Else
                    a = W(a + (v << (8 * i)))
                End If
            Next
            Mix(a, b, c)
            Return "6" & c.ToString()
        End Function

        Private Shared Function Word(ByVal k() As Byte, ByVal p As Integer) As ULong
            Return CULng(k(p)) Or (CULng(k(p + 1)) << 8) Or (CULng(k(p + 2)) << 16) Or (CULng(k(p + 3)) << 24)
        End Function

        Private Shared Function W(ByVal x As ULong) As ULong
            Return x And &HFFFFFFFFUL
        End Function

        Private Shared Function S(ByVal x As ULong, ByVal y As ULong) As ULong
            Return W(x + &H100000000UL - y)
        End Function

        Private Shared Sub Mix(ByRef a As ULong, ByRef b As ULong, ByRef c As ULong)
            a = S(S(a, b), c) Xor (c >> 13)
            b = S(S(b, c), a) Xor W(a << 8)
            c = S(S(c, a), b) Xor (b >> 13)
            a = S(S(a, b), c) Xor (c >> 12)
            b = S(S(b, c), a) Xor W(a << 16)
            c = S(S(c, a), b) Xor (b >> 5)
            a = S(S(a, b), c) Xor (c >> 3)
            b = S(S(b, c), a) Xor W(a << 10)
            c = S(S(c, a), b) Xor (b >> 15)
        End Sub
    End Class

End Namespace

' Stand-in for the COM class MSXML2.XMLHTTP (a synchronous http request), which Mono lacks: HttpWebRequest underneath.
' Usage: <Compile Include="..\..\stubs\COM\MSXML2.vb" Link="stubs\COM\MSXML2.vb" />
Namespace Global.MSXML2

    Public Class XMLHTTP
        Private m_Request As Net.HttpWebRequest
        Private m_Body() As Byte
        Public ReadOnly Property readyState As Integer
        Public ReadOnly Property status As Integer

        ''' <summary>
        ''' The async flag, user and password are ignored, so the request always runs synchronously
        ''' and without credentials; MSXML2 runs it asynchronously when varAsync is True and
        ''' authenticates with the given user and password.
        ''' </summary>
        Public Sub open(ByVal bstrMethod As String, ByVal bstrUrl As String, Optional ByVal varAsync As Object = Nothing, Optional ByVal bstrUser As Object = Nothing, Optional ByVal bstrPassword As Object = Nothing)
            m_Request = Net.WebRequest.Create(bstrUrl)
            m_Request.Method = bstrMethod
            _readyState = 1
        End Sub

        Public Sub setRequestHeader(ByVal bstrHeader As String, ByVal bstrValue As String)
            If bstrHeader.Equals("User-Agent", StringComparison.OrdinalIgnoreCase) Then
                m_Request.UserAgent = bstrValue
            Else
                m_Request.Headers(bstrHeader) = bstrValue
            End If
        End Sub

        Public Sub send(Optional ByVal varBody As Object = Nothing)
            If varBody IsNot Nothing Then
                Dim b() As Byte = IIf(TypeOf varBody Is String, Text.Encoding.Default.GetBytes(CStr(varBody)), varBody)
                m_Request.ContentLength = b.Length
                Using s As IO.Stream = m_Request.GetRequestStream()
                    s.Write(b, 0, b.Length)
                End Using
            End If
            Dim res As Net.HttpWebResponse
            Try
                res = m_Request.GetResponse()
            Catch ex As Net.WebException When ex.Response IsNot Nothing
                res = ex.Response
            End Try
            _status = res.StatusCode
            Using ms As New IO.MemoryStream, rs As IO.Stream = res.GetResponseStream()
                rs.CopyTo(ms)
                m_Body = ms.ToArray()
            End Using
            res.Close()
            _readyState = 4
        End Sub

        Public ReadOnly Property responseBody As Object
            Get
                Return m_Body
            End Get
        End Property
    End Class

End Namespace

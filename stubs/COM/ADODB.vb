' Stand-in for the COM library ADODB (only Stream: bytes in, text out in a named charset), which Mono lacks.
' Usage: <Compile Include="..\..\stubs\COM\ADODB.vb" Link="stubs\COM\ADODB.vb" />
Namespace Global.ADODB

    Public Enum StreamTypeEnum
        adTypeBinary = 1
        adTypeText = 2
    End Enum

    Public Enum ConnectModeEnum
        adModeUnknown = 0
        adModeRead = 1
        adModeWrite = 2
        adModeReadWrite = 3
    End Enum

    Public Class Stream
        Private m_Data As IO.MemoryStream
        Public Property Type As StreamTypeEnum = StreamTypeEnum.adTypeText
        Public Property Mode As ConnectModeEnum
        Public Property Charset As String = "unicode"

        Public Sub Open()
            m_Data = New IO.MemoryStream()
        End Sub

        ''' <summary>
        ''' Type is ignored, so Write accepts bytes in either mode, whereas real ADODB allows Write
        ''' only on a binary stream.
        ''' </summary>
        Public Sub Write(ByVal Buffer As Object)
            Dim b() As Byte = CType(Buffer, Byte())
            m_Data.Write(b, 0, b.Length)
        End Sub

        Public Property Position As Long
            Get
                Return m_Data.Position
            End Get
            Set(ByVal value As Long)
                m_Data.Position = value
            End Set
        End Property

        ' NumChars -1 reads the rest of the stream.
        Public Function ReadText(Optional ByVal NumChars As Integer = -1) As String
            Dim rest(CInt(m_Data.Length - m_Data.Position) - 1) As Byte
            m_Data.Read(rest, 0, rest.Length)
            Dim s As String = Text.Encoding.GetEncoding(Charset).GetString(rest)
            If NumChars >= 0 AndAlso NumChars < s.Length Then s = s.Substring(0, NumChars)
            Return s
        End Function

        Public Sub Close()
            m_Data = Nothing
        End Sub
    End Class

End Namespace

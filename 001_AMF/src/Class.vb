''' <summary>
''' Builds a binary AMF request body byte by byte: a version and count preamble, then target and
''' response strings, then length-prefixed bodies. AMFPostData owns the outgoing message, and
''' AMFPostDataBody assembles one typed value that AddBody appends with its four-byte length.
''' Multi-byte numbers are written most significant byte first by picking BitConverter bytes in
''' reverse index order, which assumes a little-endian host. Calls must follow the wire order:
''' construct, then AddTargetAndResponse, then AddBody.
''' </summary>
Public Enum AMFType
    AMF0 = 0
    AMF3 = 1
End Enum
Public Class AMFPostData
    Public Message As List(Of Byte)

    Sub New(ByVal amftype As AMFType, ByVal headers As Integer, ByVal bodies As Integer)
        If amftype = AMF.AMFType.AMF0 Then
            Message = New List(Of Byte)(New Byte() {0, 0})
        ElseIf amftype = AMF.AMFType.AMF3 Then
            Message = New List(Of Byte)(New Byte() {0, 3})
        End If
        ' Only the low 16 bits of each count are written, high byte first, so 5 headers become 0,
        ' 5 and counts above 65535 lose their upper bits.
        Message.Add(BitConverter.GetBytes(headers)(1))
        Message.Add(BitConverter.GetBytes(headers)(0))
        Message.Add(BitConverter.GetBytes(bodies)(1))
        Message.Add(BitConverter.GetBytes(bodies)(0))
    End Sub

    Public Shared Function StringToInt(ByVal str As String) As Integer
        Dim r As Integer = 0
        Dim i As Integer = 0

        ' Reads leading decimal digits and stops at the first other character, so "42px" gives 42
        ' and "" or "x1" gives 0.
        For y = 1 To str.Length
            i = AscW(Mid(str, y, 1)) - AscW("0"c)

            If i >= 0 And i <= 9 Then
                r = r * 10 + i
            Else
                Exit For
            End If
        Next

        Return r
    End Function

    Public Sub AddTargetAndResponse(ByVal target As String, ByVal response As String)
        ' Each string's UTF-8 byte count, not its character count, becomes a two-byte prefix.
        Message.Add(BitConverter.GetBytes(Text.Encoding.UTF8.GetBytes(target).Length)(1))
        Message.Add(BitConverter.GetBytes(Text.Encoding.UTF8.GetBytes(target).Length)(0))
        Message.AddRange(Text.Encoding.UTF8.GetBytes(target))

        Message.Add(BitConverter.GetBytes(Text.Encoding.UTF8.GetBytes(response).Length)(1))
        Message.Add(BitConverter.GetBytes(Text.Encoding.UTF8.GetBytes(response).Length)(0))
        Message.AddRange(Text.Encoding.UTF8.GetBytes(response))
    End Sub

    Public Sub AddBody(ByVal amfpostdatabody As AMFPostDataBody)
        ' GetLength returns this body's shared buffer, and AddRange copies it at once.
        Message.AddRange(amfpostdatabody.GetLength)
        Message.AddRange(amfpostdatabody.Content.ToArray)
    End Sub

End Class

Public Class AMFPostDataBody
    Private length(3) As Byte
    Public Content As New List(Of Byte)

    Sub New(ByVal datatype As DataType, ByVal arraylength As Integer)
        ' The type marker comes first; for arrays a four-byte element count follows.
        Content.Add(datatype)
        If datatype = AMF.DataType.Array Then
            Content.Add(BitConverter.GetBytes(arraylength)(3))
            Content.Add(BitConverter.GetBytes(arraylength)(2))
            Content.Add(BitConverter.GetBytes(arraylength)(1))
            Content.Add(BitConverter.GetBytes(arraylength)(0))
        End If
    End Sub

    Public Sub AddData(ByVal datatype As DataType, ByVal value As String)
        ' The marker is written for every type, but only Number, String and Boolean add a payload.
        Content.Add(datatype)
        Select Case datatype
            Case AMF.DataType.Number
                AddData(Double.Parse(value))
            Case AMF.DataType.String
                AddData(value)
            Case AMF.DataType.Boolean
                AddData(Boolean.Parse(value))
        End Select
    End Sub

    Private Sub AddData(ByVal flag As Boolean)
        If flag = True Then
            Content.Add(1)
        Else
            Content.Add(0)
        End If
    End Sub

    Private Sub AddData(ByVal value As String)
        If value Is Nothing Then value = ""
        Dim bytelength As Integer = Text.Encoding.UTF8.GetBytes(value).Length
        Dim ConvertBytes() As Byte = BitConverter.GetBytes(bytelength)
        Content.Add(ConvertBytes(1))
        Content.Add(ConvertBytes(0))
        Content.AddRange(Text.Encoding.UTF8.GetBytes(value))
    End Sub

    Private Sub AddData(ByVal number As Double)
        Dim number_bytes() As Byte = BitConverter.GetBytes(number)
        ' Copying bytes 7 down to 0 writes the double big-endian.
        For y = 7 To 0 Step -1
            Content.Add(number_bytes(y))
        Next
    End Sub

    Public Function GetLength() As Byte()
        ' A body of 300 bytes yields 0, 0, 1, 44.
        length(0) = (BitConverter.GetBytes(Content.Count)(3))
        length(1) = (BitConverter.GetBytes(Content.Count)(2))
        length(2) = (BitConverter.GetBytes(Content.Count)(1))
        length(3) = (BitConverter.GetBytes(Content.Count)(0))

        Return length
    End Function
End Class


''' <summary>
''' Checks the bytes AMFPostData and AMFPostDataBody build: the constructor writes the packet
''' header, AddTargetAndResponse appends two length-prefixed strings, and AddBody appends a
''' four-byte body length and then the body's content; the lengths and counts in the expected bytes
''' are written big-endian.
''' </summary>
Public Class AmfTests
    ' The README example: a header, a target/response pair and one body of each type.
    <Fact>
    Public Sub BuildsPacketWithHeaderAndBodiesOfEachType()
        Dim packet As New AMFPostData(AMFType.AMF3, 0, 1)
        packet.AddTargetAndResponse("svc.echo", "/1")

        Dim body As New AMFPostDataBody(DataType.Array, 3)
        body.AddData(DataType.Number, "1.5")
        body.AddData(DataType.String, "hi")
        body.AddData(DataType.Boolean, "True")
        packet.AddBody(body)

        ' From New(AMF3, 0, 1): the type as two bytes (3), then each of the other two arguments as
        ' two bytes.
        Dim expected As New List(Of Byte) From {0, 3, 0, 0, 0, 1}
        expected.AddRange({0, 8}) : expected.AddRange(Text.Encoding.ASCII.GetBytes("svc.echo"))
        expected.AddRange({0, 2}) : expected.AddRange(Text.Encoding.ASCII.GetBytes("/1"))
        expected.AddRange({0, 0, 0, 21})                       ' body length: 5 + 9 + 5 + 2
        expected.AddRange({&HA, 0, 0, 0, 3})                   ' strict array of three values
        expected.AddRange({0, &H3F, &HF8, 0, 0, 0, 0, 0, 0})   ' Number 1.5
        expected.AddRange({2, 0, 2, AscW("h"c), AscW("i"c)})   ' String "hi"
        expected.AddRange({1, 1})                              ' Boolean true
        Assert.Equal(expected.ToArray(), packet.Message.ToArray())
    End Sub

    <Fact>
    Public Sub Amf0HeaderAndUtf8StringLength()
        Dim packet As New AMFPostData(AMFType.AMF0, 2, 300)
        ' 300 is 1*256+44, so its two-byte field reads 1, 44.
        Assert.Equal(New Byte() {0, 0, 0, 2, 1, 44}, packet.Message.ToArray())

        Dim body As New AMFPostDataBody(DataType.String, 0)
        body.AddData(DataType.String, "é")
        ' é is two UTF-8 bytes (C3 A9), so its length prefix is 2, not one character; the String
        ' body's own header is just its marker 2.
        Assert.Equal(New Byte() {2, 2, 0, 2, &HC3, &HA9}, body.Content.ToArray())
        ' The target's length counts its UTF-8 bytes too.
        Dim named As New AMFPostData(AMFType.AMF0, 0, 0)
        named.AddTargetAndResponse("é", "/1")
        ' With no body added, the message ends right after the response.
        Assert.Equal(New Byte() {0, 0, 0, 0, 0, 0, 0, 2, &HC3, &HA9, 0, 2, &H2F, &H31}, named.Message.ToArray())
    End Sub
End Class

' Stand-in for the COM library Scripting (FileSystemObject, TextStream, IOMode), which Mono lacks: text files through System.IO.
' Usage: <Compile Include="..\..\stubs\COM\Scripting.vb" Link="stubs\COM\Scripting.vb" />; paths with "\" are turned into "/".
' Text is read and written in the machine's default encoding (a byte-order mark, where present, wins when reading).
Namespace Global.Scripting

    Public Enum IOMode
        ForReading = 1
        ForWriting = 2
        ForAppending = 8
    End Enum

    Public Class FileSystemObject
        Private Shared Function LocalPath(ByVal path As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return path.Replace("\", "/")
            Return path
        End Function

        Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As IOMode = IOMode.ForReading, Optional ByVal Create As Boolean = False) As TextStream
            Dim p As String = LocalPath(FileName)
            If IOMode = IOMode.ForReading Then
                If Not IO.File.Exists(p) Then Throw New IO.FileNotFoundException("File not found", FileName)
                Return New TextStream(New IO.StreamReader(p, Text.Encoding.Default, True))
            End If
            If Not Create AndAlso Not IO.File.Exists(p) Then Throw New IO.FileNotFoundException("File not found", FileName)
            Return New TextStream(New IO.StreamWriter(p, IOMode = IOMode.ForAppending, Text.Encoding.Default))
        End Function

        Public Function CreateTextFile(ByVal FileName As String, Optional ByVal Overwrite As Boolean = True) As TextStream
            Dim p As String = LocalPath(FileName)
            If Not Overwrite AndAlso IO.File.Exists(p) Then Throw New IO.IOException("File already exists: " & FileName)
            Return New TextStream(New IO.StreamWriter(p, False, Text.Encoding.Default))
        End Function
    End Class

    ' Written lines reach the file at once, as a script's TextStream does (the file is complete even if Close is never called).
    Public Class TextStream
        Private ReadOnly m_Reader As IO.StreamReader
        Private ReadOnly m_Writer As IO.StreamWriter

        Friend Sub New(ByVal reader As IO.StreamReader)
            m_Reader = reader
        End Sub

        Friend Sub New(ByVal writer As IO.StreamWriter)
            m_Writer = writer
            m_Writer.AutoFlush = True
        End Sub

        ' True just before a line break or at the end of the file.
        Public ReadOnly Property AtEndOfLine As Boolean
            Get
                Dim c As Integer = m_Reader.Peek()
                Return c < 0 OrElse c = 13 OrElse c = 10
            End Get
        End Property

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return m_Reader.Peek() < 0
            End Get
        End Property

        Public Function ReadLine() As String
            Dim s As String = m_Reader.ReadLine()
            If s Is Nothing Then Throw New IO.EndOfStreamException("Input past end of file")
            Return s
        End Function

        Public Sub WriteLine(Optional ByVal Text As String = "")
            m_Writer.Write(Text & vbCrLf)
        End Sub

        Public Sub Write(ByVal Text As String)
            m_Writer.Write(Text)
        End Sub

        Public Sub Close()
            If m_Reader IsNot Nothing Then m_Reader.Close()
            If m_Writer IsNot Nothing Then m_Writer.Close()
        End Sub
    End Class

End Namespace

' Decodes an embedded manifest resource once into a shared byte table and returns strings stored
' in it by offset. The shared constructor fills _stringData before ReadString can run. ReadString
' parses a big-endian length prefix at the offset, then decodes that many bytes as UTF-16 and
' interns the result.
Imports sys = System
Imports sysIO = System.IO

Friend Class StringTable

    Shared Sub New()
        If _stringData Is Nothing Then
            Dim resourceName As String = "Y3BGb250R2VuZXJhdG9yJA=="
            Dim b As Byte() = sys.Convert.FromBase64String(resourceName)
            resourceName = sys.Text.Encoding.UTF8.GetString(b, 0, b.Length)
            Dim resourceStream As sysIO.Stream = sys.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(resourceName)
            _stringData = ResourceDecoder.Decode(97L, resourceStream)
        End If
    End Sub

    Friend Shared Function ReadString(ByVal offset As Integer) As String
        Dim len As Integer = 0
        If (_stringData(offset) And &H80) = 0 Then
            len = _stringData(offset)
            offset += 1
        ElseIf (_stringData(offset) And &H40) = 0 Then
            len = (_stringData(offset) And &H7F) << 8
            len = len Or _stringData(offset + 1)
            offset += 2
        Else
            len = (_stringData(offset) And &H3F) << 24
            len = len Or CInt(_stringData(offset + 1)) << 16
            len = len Or CInt(_stringData(offset + 2)) << 8
            len = len Or _stringData(offset + 3)
            offset += 4
        End If
        If len < 1 Then Return sys.String.Empty
        Dim str As String = sys.Text.Encoding.Unicode.GetString(_stringData, offset, len)
        Return sys.String.Intern(str)
    End Function

    Friend Shared ReadOnly _stringData() As Byte

End Class

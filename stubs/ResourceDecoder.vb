' Stand-in: the program keeps its own strings in a hidden, encoded resource that StringTable
' reads through ResourceDecoder. Neither the resource nor the real decoder is part of this
' repository, so this stand-in decodes nothing and stops with a clear message instead.
Friend NotInheritable Class ResourceDecoder

    Friend Shared Function Decode(ByVal key As Long, ByVal source As System.IO.Stream) As Byte()
        Throw New NotSupportedException("ResourceDecoder is a stand-in: the hidden string table is not part of this repository and is not decoded.")
    End Function

End Class

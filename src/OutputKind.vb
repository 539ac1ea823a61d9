' Byte-backed enumeration of output choices, None being zero and the rest one through five.
#Region "Internal Types"
Public Enum OutputKind As Byte
    None = &H0
    Option1 = &H1
    Option2 = &H2
    Option3 = &H3
    Option4 = &H4
    Option5 = &H5
End Enum

#End Region

' Stand-in for the obfuscator's string table, which is not part of this code base: the files call
' these four members in place of plain string literals. Nothing is decoded here and no text is put
' in place of the hidden strings: every call answers String.Empty.

Public NotInheritable Class p
    Public Shared Function a(ByVal key As Integer) As String
        Return String.Empty
    End Function
End Class

Public NotInheritable Class n
    Public Shared Function a(ByVal key As Integer) As String
        Return String.Empty
    End Function
End Class

Public NotInheritable Class StringTable
    Public Shared Function Decode(ByVal key As Integer) As String
        Return String.Empty
    End Function
End Class

Public NotInheritable Class StringResolver
    Public Shared Function ResolveString(ByVal key As Integer) As String
        Return String.Empty
    End Function
End Class

Public Module Funciones

    ''' <summary>
    ''' Encodes a stored credential as Base64 of its UTF-8 bytes.
    ''' </summary>
    Public Function Codifica_(ByVal texto As String) As String
        Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(texto))
    End Function

    ''' <summary>
    ''' The folder path with a trailing separator, so a file name can be appended to it.
    ''' </summary>
    Public Function mod_path_(ByVal path As String) As String
        If path.EndsWith(IO.Path.DirectorySeparatorChar) OrElse path.EndsWith(IO.Path.AltDirectorySeparatorChar) Then Return path
        Return path & IO.Path.DirectorySeparatorChar
    End Function

End Module

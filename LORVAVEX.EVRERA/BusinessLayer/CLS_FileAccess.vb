Namespace BusinessLayer
''' <summary>
''' Whole-file reads and writes on the local disk.
''' </summary>
Public NotInheritable Class CLS_FileAccess

    ''' <summary>
    ''' Creates the file, or overwrites it, with exactly these bytes.
    ''' </summary>
    Public Shared Sub WriteFile(ByVal Path As String, ByVal FileData As Byte())
        IO.File.WriteAllBytes(Path, FileData)
    End Sub

    Public Shared Function GetFileAsByteArray(ByVal Path As String) As Byte()
        Return IO.File.ReadAllBytes(Path)
    End Function

End Class
End Namespace

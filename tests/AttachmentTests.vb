Imports Xunit
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

''' <summary>
''' Covers the two validators of CLS_FileFieldAttachmentBAL and the file checks that
''' CLS_FileAttach.UploadFileData makes before it does anything else.
''' </summary>
Public Class AttachmentTests

    ' Starting from an empty record, each rule's message shows until its field is filled in.
    <Fact>
    Public Sub ConfigurationRulesFailInOrderThenPass()
        Dim bal As New CLS_FileFieldAttachmentBAL()
        ' A null record fails before any field is looked at, and it has its own message.
        Assert.Equal("No hay información del archivo a procesar", Assert.Throws(Of Exception)(Function() bal.FileConfigurationIsValid(Nothing)).Message)
        Dim r As New CLS_FileFieldAttachInfo()
        ' Each pair holds the message expected while the record is still incomplete and the setter
        ' that satisfies that rule. The list order must match the order in which the validator
        ' checks fields, or the wrong message comes back first.
        Dim steps As New List(Of Tuple(Of String, Action)) From {
            Tuple.Create(Of String, Action)("El identificador del libro no es válido", Sub() r.BookId = 1),
            Tuple.Create(Of String, Action)("Debe definirse un tipo de archivo", Sub() r.ContentType = ".pdf"),
            Tuple.Create(Of String, Action)("Debe definirse un nombre de columna", Sub() r.FieldName = "F"),
            Tuple.Create(Of String, Action)("Debe definirse información del archivo", Sub() r.FileData = {1}),
            Tuple.Create(Of String, Action)("Debe definirse un nombre de archivo", Sub() r.FileName = "a.pdf"),
            Tuple.Create(Of String, Action)("El tamaño del archivo no es válido", Sub() r.FileSize = 1),
            Tuple.Create(Of String, Action)("El identificador de la fila no es válido", Sub() r.RowId = 1),
            Tuple.Create(Of String, Action)("Debe definirse un identificador de sección válido", Sub() r.SectionType = "H"),
            Tuple.Create(Of String, Action)("Debe definirse un usuario", Sub() r.UserInitials = "AB")}
        For Each s In steps
            ' The assert comes before the setter, so pass n proves rules 1 to n-1 pass and rule n
            ' fails. For example, on the third pass BookId and ContentType are set, and the
            ' column-name message must be thrown.
            Assert.Equal(s.Item1, Assert.Throws(Of Exception)(Function() bal.FileConfigurationIsValid(r)).Message)
            s.Item2.Invoke()
        Next
        ' After all nine setters have run, the method returns True instead of throwing.
        Assert.True(bal.FileConfigurationIsValid(r))

        ' The arguments are checked left to right: book id, section, row id and column name. Each
        ' call fills one more argument. The section message here has no "válido" ending, unlike
        ' the matching file rule.
        Assert.Equal("El identificador del libro no es válido", Assert.Throws(Of Exception)(Function() bal.FieldConfigurationIsValid(0, "", 0, "")).Message)
        Assert.Equal("Debe definirse un identificador de sección", Assert.Throws(Of Exception)(Function() bal.FieldConfigurationIsValid(1, "", 0, "")).Message)
        Assert.Equal("El identificador de la fila no es válido", Assert.Throws(Of Exception)(Function() bal.FieldConfigurationIsValid(1, "H", 0, "")).Message)
        Assert.Equal("Debe definirse un nombre de columna", Assert.Throws(Of Exception)(Function() bal.FieldConfigurationIsValid(1, "H", 1, "")).Message)
        Assert.True(bal.FieldConfigurationIsValid(1, "H", 1, "F"))
    End Sub

    ' Both are refused before the database is reached, and the refused file is not held open.
    <Fact>
    Public Sub UploadFileDataRefusesMissingAndOversizedFiles()
        Dim bal As New CLS_FileAttach()
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Using fs As New IO.FileStream(path, IO.FileMode.Open)
                ' This is one byte over 10 × 1,048,576 = 10,485,760, so the size limit is hit at
                ' the smallest oversize.
                fs.SetLength(10485761)
            End Using
            Assert.Equal("El archivo no puede superar los 10 MB", Assert.Throws(Of Exception)(Function() bal.UploadFileData(New CLS_FileAttachInfo(), path)).Message)
            ' Opening for write succeeds only if UploadFileData let go of the file after refusing
            ' it.
            Using New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Write)
            End Using
        Finally
            ' Deleting in Finally also prepares the next check, because the same path now names no
            ' file.
            IO.File.Delete(path)
        End Try
        ' The missing-file check runs without any size check getting in the way.
        Assert.Equal("El archivo no existe en la ruta especificada", Assert.Throws(Of Exception)(Function() bal.UploadFileData(New CLS_FileAttachInfo(), path)).Message)
    End Sub

End Class

' Business rules for files attached to one field of a book row, keyed by BookId, SectionType,
' RowId and FieldName. All storage goes through the single CLS_FileFieldAttachmentDAO instance,
' whose connection string is exposed here. The validators never return False: each returns True or
' throws the message for the first rule broken. Save and UploadFile both choose between insert and
' update by asking GetFileName whether a name is already stored under the key. Errors in those two
' are printed and rethrown as a new plain Exception carrying only the formatted message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Namespace eBook.BusinessLayer
Public Class CLS_FileFieldAttachmentBAL
    Private _objDA As New CLS_FileFieldAttachmentDAO()


    Public Property ConnectionString() As String
        Get
            Return _objDA.ConnectionString
        End Get
        Set(value As String)
            _objDA.ConnectionString = value
        End Set
    End Property

    Public Function GetFileName(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As String
        Return _objDA.GetFileName(BookId, SectionType, RowId, FieldName)
    End Function

    Public Function GetFileData(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Byte()
        Return _objDA.GetFileData(BookId, SectionType, RowId, FieldName)
    End Function

    Public Function Save(FileFieldInfo As EntityObjects.CLS_FileFieldAttachInfo) As Integer
        Try
            ' Validation runs first, so a bad entity never reaches GetFileName or the data layer.
            If (FileConfigurationIsValid(FileFieldInfo)) Then
                ' An empty or Nothing stored name means nothing exists for this key yet, and
                ' Insert's id is returned. Otherwise the row is updated and the entity's own Id is
                ' returned, so that value is only as good as the Id the caller set.
                If String.IsNullOrEmpty(GetFileName(FileFieldInfo.BookId, FileFieldInfo.SectionType, FileFieldInfo.RowId, FileFieldInfo.FieldName)) Then
                    Return _objDA.Insert(FileFieldInfo)
                End If
                _objDA.Update(FileFieldInfo)
                Return FileFieldInfo.Id
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = String.Format("Ocurrió el siguiente error: {0}, intente nuevamente", ex.Message)
            Console.WriteLine(ErrorMessage)
            ' The original exception type and stack are dropped, and callers see only the
            ' formatted text.
            Throw New Exception(ErrorMessage)
        End Try
    End Function

    ''' <summary>
    ''' Checks run in this order and the first failure decides the message. For example, an entity
    ''' with BookId 0 and no FileName reports the book id, not the name.
    ''' </summary>
    Public Function FileConfigurationIsValid(FileFieldInfo As EntityObjects.CLS_FileFieldAttachInfo) As Boolean
        If FileFieldInfo Is Nothing Then
            Throw New Exception("No hay información del archivo a procesar")
        End If
        If FileFieldInfo.BookId <= 0 Then
            Throw New Exception("El identificador del libro no es válido")
        End If
        If String.IsNullOrEmpty(FileFieldInfo.ContentType) Then
            Throw New Exception("Debe definirse un tipo de archivo")
        End If
        If String.IsNullOrEmpty(FileFieldInfo.FieldName) Then
            Throw New Exception("Debe definirse un nombre de columna")
        End If
        If FileFieldInfo.FileData Is Nothing OrElse FileFieldInfo.FileData.Length <= 0 Then
            Throw New Exception("Debe definirse información del archivo")
        End If
        If String.IsNullOrEmpty(FileFieldInfo.FileName) Then
            Throw New Exception("Debe definirse un nombre de archivo")
        End If
        ' FileSize is checked separately from FileData, so the caller has to set it; UploadFile
        ' sets it from the byte count.
        If FileFieldInfo.FileSize <= 0 Then
            Throw New Exception("El tamaño del archivo no es válido")
        End If
        If FileFieldInfo.RowId <= 0 Then
            Throw New Exception("El identificador de la fila no es válido")
        End If
        If String.IsNullOrEmpty(FileFieldInfo.SectionType) Then
            Throw New Exception("Debe definirse un identificador de sección válido")
        End If
        ' UserInitials is required too, so an upload with blank initials throws even when the file
        ' itself is fine.
        If String.IsNullOrEmpty(FileFieldInfo.UserInitials) Then
            Throw New Exception("Debe definirse un usuario")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Both overloads return the data layer's integer result unchanged.
    ''' </summary>
    Public Function DeleteFile(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Integer
        Return _objDA.Delete(BookId, SectionType, RowId, FieldName)
    End Function
    Public Function DeleteFile(AttachmentId As Integer) As Integer
        Return _objDA.Delete(AttachmentId)
    End Function

    Public Function UploadFile(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String, UserInitials As String, FileFullName As String) As Boolean
        Dim Result As Boolean
        Try
            ' The key is validated before the file name is examined, so an invalid key throws even
            ' when the call would only delete.
            If (FieldConfigurationIsValid(BookId, SectionType, RowId, FieldName)) Then
                ' An empty or Nothing FileFullName clears the field: the stored attachment for the
                ' key is deleted and True is returned.
                If String.IsNullOrEmpty(FileFullName) Then

                    _objDA.Delete(BookId, SectionType, RowId, FieldName)
                    Result = True

                ElseIf (System.IO.File.Exists(FileFullName) AndAlso System.IO.Path.HasExtension(FileFullName)) Then

                    Dim fileInfo As New System.IO.FileInfo(FileFullName)

                    If fileInfo.Exists Then

                        Dim FileFieldInfo As EntityObjects.CLS_FileFieldAttachInfo
                        ' The current name is read before the new bytes, and it alone decides
                        ' insert versus update below.
                        Dim currentName As String = GetFileName(BookId, SectionType, RowId, FieldName)

                        Dim bytes() As Byte = PROCNASA.BusinessLayer.CLS_FileAccess.GetFileAsByteArray(fileInfo.FullName)
                        ' FileSize comes from the bytes actually read, and ContentType is the
                        ' extension with its dot, e.g. ".xlsx". Id is not set on this entity.
                        FileFieldInfo = New EntityObjects.CLS_FileFieldAttachInfo() With {
                                .BookId = BookId,
                                .ContentType = fileInfo.Extension,
                                .FieldName = FieldName,
                                .FileData = bytes,
                                .FileName = fileInfo.Name,
                                .FileSize = bytes.Length,
                                .RowId = RowId,
                                .SectionType = SectionType,
                                .UploadDate = Now(),
                                .UserInitials = UserInitials
                            }


                        ' This second validation also covers UserInitials and the file fields; if
                        ' it throws, nothing is written.
                        If FileConfigurationIsValid(FileFieldInfo) Then

                            If (String.IsNullOrEmpty(currentName)) Then
                                _objDA.Insert(FileFieldInfo)
                            Else
                                _objDA.Update(FileFieldInfo)
                            End If
                        End If
                        ' True is returned without examining the result of the insert or update.
                        Result = True
                    End If

                End If
            End If
        Catch Ex As Exception
            Dim ErrorMessage As String = String.Format("Ocurrió el siguiente error: {0}, intente nuevamente", Ex.Message)
            Console.WriteLine(ErrorMessage)
            Throw New Exception(ErrorMessage)
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Checks only the four key parts, with the same first-failure rule as
    ''' FileConfigurationIsValid.
    ''' </summary>
    Public Function FieldConfigurationIsValid(BookId As Integer, SectionType As String, RowId As Integer, FieldName As String) As Boolean
        If BookId <= 0 Then
            Throw New Exception("El identificador del libro no es válido")
        End If
        If String.IsNullOrEmpty(SectionType) Then
            Throw New Exception("Debe definirse un identificador de sección")
        End If
        If RowId <= 0 Then
            Throw New Exception("El identificador de la fila no es válido")
        End If
        If String.IsNullOrEmpty(FieldName) Then
            Throw New Exception("Debe definirse un nombre de columna")
        End If
        Return True
    End Function

End Class
End Namespace

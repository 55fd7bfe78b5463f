' Business wrapper over the file-attachment data class. Most members forward straight to the
' single data-access object in _objDA, so ConnectionString must be set before any call reaches the
' database. Save picks update or insert from the entity's Id, and UploadFileData reads a local
' file into memory and then calls Save. DownloadFileData goes the other way: it writes an
' attachment's bytes under a folder, and reuses a file already on disk when that file's length
' matches the recorded FileSize. Errors in Save, DownloadFileData and UpdateTempCrystal are
' printed to the console and rethrown.
Namespace eBook.BusinessLayer
Public Class CLS_FileAttach

    Private _objDA As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_FileAttach
    Public Property ConnectionString() As String
        Get
            Return _objDA.ConnectionString
        End Get
        Set(value As String)
            _objDA.ConnectionString = value
        End Set
    End Property

    Public Function GetFileAttach(ProgramSec As String, SectionId As Integer, IncludeFileData As Boolean) As EntityObjects.CLS_FileAttachInfo
        Return _objDA.GetFileAttach(ProgramSec, SectionId, IncludeFileData)
    End Function
    Public Function GetFileAttach(ProgramSec As String, SectionId As Integer, IncludeFileData As Boolean, LastRecord As Boolean) As EntityObjects.CLS_FileAttachInfo
        Return _objDA.GetFileAttach(ProgramSec, SectionId, IncludeFileData, LastRecord)
    End Function

    Public Function GetFileAttach(Id As Integer, IncludeFileData As Boolean) As EntityObjects.CLS_FileAttachInfo
        Return _objDA.GetFileAttach(Id, IncludeFileData)
    End Function

    Public Function GetFileData(Id As Integer) As Byte()
        Return _objDA.GetFileData(Id)
    End Function

    Public Function GetFileData(ProgramSec As String, IdSec As Integer) As Byte()
        ' This overload always passes True as the third argument to the data layer, and
        ' DownloadFileData uses it for every refetch.
        Return _objDA.GetFileData(ProgramSec, IdSec, True)
    End Function

    ''' <summary>
    ''' An Id above zero means the record already exists, so it is updated and the same Id is
    ''' returned. A zero or negative Id is inserted and Insert's return value is passed on, so
    ''' callers should use the return value rather than the entity's Id.
    ''' </summary>
    Public Function Save(FileAttachInfo As EntityObjects.CLS_FileAttachInfo) As Integer
      
        Try
            With FileAttachInfo
                If .Id > 0 Then
                    _objDA.Update(FileAttachInfo)
                    Return .Id
                Else
                    Return _objDA.Insert(FileAttachInfo)
                End If
            End With
        Catch Ex As Exception
            Console.WriteLine(String.Format("Ocurrió el siguiente error: {0}, intente nuevamente", Ex.Message))
            Throw Ex
        End Try

    End Function
    Public Sub Delete(Id As Integer)
        _objDA.Delete(Id)
    End Sub

    Public Function DownloadFileData(FileAttachInfo As EntityObjects.CLS_FileAttachInfo, Path As String) As String
        Dim FullPath As String = String.Empty
        Dim Result As String = String.Empty
        Try
            ' A Nothing, empty or blank path is rejected with an exception before anything touches
            ' the disk, and a missing FileName is rejected the same way.
            If Not Path Is Nothing AndAlso Not Path.Trim() = String.Empty Then
                Path = LORVAVEX.EVRERA.Funciones.mod_path_(Path)
                If Not String.IsNullOrEmpty(FileAttachInfo.FileName) Then


                    If Not System.IO.Directory.Exists(Path) Then System.IO.Directory.CreateDirectory(Path)
                    ' The file name is appended directly to the value mod_path_ returned, with no
                    ' separator added here, so the combined path depends on that result.
                    FullPath = Path & FileAttachInfo.FileName

                    Dim info As New System.IO.FileInfo(FullPath)

                    ' Bytes are loaded here when the entity arrived without them.
                    If FileAttachInfo.FileData Is Nothing OrElse FileAttachInfo.FileData.Length <= 0 Then

                        FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)

                    End If
                    ' Three cases follow. With no file on disk, the bytes are fetched and written
                    ' if not Nothing. A file whose length differs from FileSize is refetched and
                    ' overwritten only when non-empty bytes come back. A file whose length
                    ' matches, e.g. 2048 bytes on disk and FileSize 2048, is left untouched.
                    If Not info.Exists Then


                        FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)


                        If (Not FileAttachInfo.FileData Is Nothing) Then
                            LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteFile(FullPath, FileAttachInfo.FileData)
                        End If
                    ElseIf (info.Length <> FileAttachInfo.FileSize) Then
                        FileAttachInfo.FileData = GetFileData(FileAttachInfo.ProgramSec, FileAttachInfo.IdSec)

                        If (Not FileAttachInfo.FileData Is Nothing AndAlso FileAttachInfo.FileData.Length > 0) Then
                            LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteFile(FullPath, FileAttachInfo.FileData)
                        End If
                    End If

                    ' The target path is returned even when nothing was written, e.g. when the
                    ' refetch in the size-mismatch branch returned no bytes.
                    Result = FullPath

                Else
                    Throw New Exception("Nombre de archivo inválido")
                End If
            Else
                Throw New Exception("Ruta de descarga inválida")
            End If

        Catch Ex As Exception
            Console.WriteLine("información del error:" & Ex.Message)
            Throw Ex

        End Try
        Return Result
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return (_objDA.GetSimpleHelpTable())
    End Function

    Public Function UploadFileData(FileAttachInfo As EntityObjects.CLS_FileAttachInfo, FileFullName As String) As Integer
        Dim Result As Integer
        Try
            Dim fileInfo As New System.IO.FileInfo(FileFullName)
            If fileInfo.Exists Then
                Using stream As New System.IO.FileStream(fileInfo.FullName, IO.FileMode.Open, IO.FileAccess.Read)
                ' The buffer is sized from the stream length, so the whole file is held in memory
                ' before the size limit is checked.
                Dim byteFile() As Byte = New Byte(CInt(stream.Length) - 1) {}
                stream.Read(byteFile, 0, stream.Length)
                ' 10485760 is 10 × 1024 × 1024 bytes, and a file of exactly that size is still
                ' accepted.
                If stream.Length <= 10485760 Then 'PRINCIPIALMENTE DEBE VALIDARSE QUE EL ARCHIVO NO PSE DE NUESTRO TAMAÑO MAXIMO, 10 MEGAS
                    FileAttachInfo.FileName = fileInfo.Name
                    FileAttachInfo.FileData = byteFile
                    ' ContentType receives the extension with its leading dot, e.g. ".pdf".
                    ' FileSize is not set here, so it keeps whatever the caller put on the entity.
                    FileAttachInfo.ContentType = fileInfo.Extension
                    ' The stream is closed before Save runs the database call.
                    stream.Close()
                    ' The result comes from Save, so an entity whose Id is above zero updates that
                    ' record instead of adding a new one.
                    Result = Save(FileAttachInfo)

                Else
                    Throw New Exception("El archivo no puede superar los 10 MB")
                End If
                End Using
            Else
                Throw New Exception("El archivo no existe en la ruta especificada")
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return Result
    End Function

    Public Function FindBy(FileAttach As EntityObjects.CLS_FileAttachInfo, IncludeFile As Boolean) As List(Of EntityObjects.CLS_FileAttachInfo)
        Return _objDA.FindBy(FileAttach, IncludeFile)
    End Function
    Public Function SimpleHelpFindBy(FileAttach As EntityObjects.CLS_FileAttachInfo) As List(Of EntityObjects.CLS_FileAttachInfo)
        Return _objDA.SimpleHelpFindBy(FileAttach)
    End Function
    ''' <summary>
    ''' Passes the id and bytes to UpdatedbEf_TempCrystal and returns its integer result; a failure
    ''' is printed and rethrown.
    ''' </summary>
    Public Function UpdateTempCrystal(idEf_TemCrystal As Integer, filedata() As Byte) As Integer
        Try
            Return _objDA.UpdatedbEf_TempCrystal(idEf_TemCrystal, filedata)
        Catch ex As Exception
            Console.WriteLine(String.Format("Ocurrió el siguiente error: {0}, intente nuevamente", ex.Message))
            Throw ex
        End Try

    End Function

End Class
End Namespace

Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports F = LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo.FieldName

Namespace CORP.DataLayer
    ''' <summary>
    ''' Table Projects, columns from CLS_ProjectInfo.FieldName. The CONFIG* columns hold the
    ''' configuration (Estuder) database settings.
    ''' </summary>
    Public Class CLS_Projects_DAL

        ''' <summary>
        ''' The corporate database that holds Projects; it must be set before GetProject is called.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' Reads one project by its Id and copies the row's columns onto a CLS_ProjectInfo.
        ''' </summary>
        Public Function GetProject(ByVal Id As Integer) As CLS_ProjectInfo
            ' Only the column name is spliced into the text; the Id itself travels as the @Id
            ' parameter.
            Dim Table = CLS_SqlData.GetTable(ConnectionString, "SELECT * FROM Projects WHERE " & F.Id & " = @Id", CLS_SqlData.Param("@Id", Id))
            ' An unknown Id gives Nothing here rather than failing on Rows(0) below.
            If Table.Rows.Count = 0 Then Return Nothing
            ' Only the first row is read; any further row with the same Id is ignored.
            Dim Row = Table.Rows(0)
            ' CStr, CInt and CDate throw InvalidCastException on DBNull, so a NULL in any of these
            ' columns makes the read fail instead of returning Nothing. The Ebook* values are the
            ' ones CLS_Project.GetConnectionStringsObject reads.
            Return New CLS_ProjectInfo With {
                .Id = CInt(Row(F.Id)), .CreationDate = CDate(Row(F.CreationDate)),
                .ProjectKey = CStr(Row(F.ProjectKey)), .ProjectCode = CStr(Row(F.ProjectCode)), .ProjectName = CStr(Row(F.ProjectName)),
                .EbookServer = CStr(Row(F.EbookServer)), .EbookDatabase = CStr(Row(F.EbookDatabase)),
                .EbookUser = CStr(Row(F.EbookUser)), .EbookPassword = CStr(Row(F.EbookPassword)),
                .EstuderServer = CStr(Row(F.ConfigServer)), .EstuderDatabase = CStr(Row(F.ConfigDatabase)),
                .EstuderUser = CStr(Row(F.ConfigUser)), .EstuderPassword = CStr(Row(F.ConfigPassword)),
                .PasswordServer = CStr(Row(F.PasswordServer)), .PasswordDatabase = CStr(Row(F.PasswordDatabase)),
                .PasswordUser = CStr(Row(F.PasswordUser)), .PasswordPassword = CStr(Row(F.PasswordPassword)),
                .MinetraServer = CStr(Row(F.MinetraServer)), .MinetraDatabase = CStr(Row(F.MinetraDatabase)),
                .MinetraUser = CStr(Row(F.MinetraUser)), .MinetraPassword = CStr(Row(F.MinetraPassword)),
                .LicenseObjectId = CStr(Row(F.LicenseObjectId)), .LicenseSerial = CStr(Row(F.LicenseSerial)),
                .Consecutivo = CInt(Row(F.Consecutivo)), .Exe_Version = CStr(Row(F.ExeVersion))}
        End Function

    End Class
End Namespace

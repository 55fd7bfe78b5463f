Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace CHK_NET.BusinessLayer
    ''' <summary>
    ''' Derives SQL Server connection strings from the settings stored on a CLS_ProjectInfo.
    ''' </summary>
    Public Class CLS_Project

        ''' <summary>
        ''' The connection strings of a project.
        ''' </summary>
        Public Class CLS_ProjectConnectionStrings
            ''' <summary>
            ''' The project's book (eBook) database.
            ''' </summary>
            Public Property DataBaseConnectionString As String
        End Class

        Public Function GetConnectionStringsObject(ByVal Project As CLS_ProjectInfo) As CLS_ProjectConnectionStrings
            ' The builder escapes each value, so a password holding ';' or '=' stays a single
            ' value. Setting UserID and Password makes the connection use SQL Server
            ' authentication.
            Dim Builder As New SqlConnectionStringBuilder With {
                .DataSource = Project.EbookServer,
                .InitialCatalog = Project.EbookDatabase,
                .UserID = Project.EbookUser,
                .Password = Project.EbookPassword
            }
            ' Only the book database string is filled.
            Return New CLS_ProjectConnectionStrings With {.DataBaseConnectionString = Builder.ConnectionString}
        End Function

    End Class
End Namespace

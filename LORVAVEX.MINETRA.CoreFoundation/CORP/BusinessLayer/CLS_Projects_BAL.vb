Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace CORP.BusinessLayer
    ''' <summary>
    ''' Projects held in the corporate database.
    ''' </summary>
    Public NotInheritable Class CLS_Projects_BAL

        ''' <summary>
        ''' Reads the project from the system database (GLOBAL.CONFIG.SystemConnectionString).
        ''' </summary>
        Public Shared Function GetProject(ByVal Id As Integer) As CLS_ProjectInfo
            Return GetProject(Id, If(PROCNASA.[GLOBAL].CONFIG Is Nothing, Nothing, PROCNASA.[GLOBAL].CONFIG.SystemConnectionString))
        End Function

        ''' <summary>
        ''' Nothing when no project has this Id.
        ''' </summary>
        Public Shared Function GetProject(ByVal Id As Integer, ByVal CorpConnectionString As String) As CLS_ProjectInfo
            Return New DataLayer.CLS_Projects_DAL With {.ConnectionString = CorpConnectionString}.GetProject(Id)
        End Function

    End Class
End Namespace

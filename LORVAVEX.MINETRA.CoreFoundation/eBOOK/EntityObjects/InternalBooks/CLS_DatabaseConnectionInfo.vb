' Describes one database connection record: program and section names, server, database, login
' text and a database type. The nested FieldName constants pair each property with a text key, and
' eDatabaseType holds the single type defined.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_DatabaseConnectionInfo

        Public Property Id As Integer
        Public Property ProgramName As String = String.Empty
        Public Property ProgramSectionName As String = String.Empty
        Public Property DatabaseType As eDatabaseType
        Public Property Server As String = String.Empty
        Public Property Database As String = String.Empty
        Public Property UserName As String = String.Empty
        Public Property Password As String = String.Empty

        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const ProgramName As String = "eProgramName"
            Public Const ProgramSectionName As String = "eProgramSectionName"
            Public Const DatabaseType As String = "eDatabaseType"
            Public Const Server As String = "eServer"
            Public Const Database As String = "eDatabase"
            Public Const UserName As String = "eUserName"
            Public Const Password As String = "ePassword"
        End Class

        ''' <summary>
        ''' SQL has the value 0, so DatabaseType on a new instance is already SQL before anything
        ''' assigns it.
        ''' </summary>
        Public Enum eDatabaseType
            SQL = 0
        End Enum

    End Class
End Namespace

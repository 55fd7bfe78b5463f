Namespace eBOOK.DataLayer
    ''' <summary>
    ''' One key column of a virtual book with the source it is copied from (row of Conf_TransfVirtual):
    ''' a SQL Server table (UServidor, UDatabase, UTableSchema, UTable) or, with UseFile = 1, an Access
    ''' file (FileName, UTable) or an Excel worksheet (FileName, WorkSheet).
    ''' </summary>
    Public Class CLS_Conf_TransfVirtual
        Public Property UCve_bloq As Integer
        Public Property UKeyCol As String = String.Empty
        Public Property UServidor As String = String.Empty
        Public Property UUsuario As String = String.Empty
        Public Property UPassword As String = String.Empty
        Public Property UDatabase As String = String.Empty
        Public Property UTableSchema As String = String.Empty
        Public Property UTable As String = String.Empty
        Public Property UseFile As Integer
        Public Property FileName As String = String.Empty
        Public Property WorkSheet As String = String.Empty
        ''' <summary>
        ''' Name of the procedure GenerateStoredProcedure wrote for the book.
        ''' </summary>
        Public Property UStoredProcedure As String = String.Empty
    End Class
End Namespace

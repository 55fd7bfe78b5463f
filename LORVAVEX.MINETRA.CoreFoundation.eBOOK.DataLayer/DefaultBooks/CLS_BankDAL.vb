' Holds the book name and a connection string that the constructor fills from the global
' configuration when it has one.
Imports Oracle.ManagedDataAccess.Client

Namespace DefaultBooks
    Public Class CLS_BankDAL

        ' ===========================
        ' CONSTANT VARIABLE
        ' ===========================
        Public Const BookName As String = "eBank"

        ''' <summary>
        ''' CONSTRUCTOR DAN PARAMETER
        ''' </summary>
        Public Property ConnectionString As String
        Public Sub New()
            ' Copies the value only when CONFIG exists and the string is non-empty; otherwise
            ' ConnectionString stays Nothing until a caller sets it.
            If PROCNASA.[GLOBAL].CONFIG IsNot Nothing AndAlso String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString) = False Then
                Me.ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

    End Class
End Namespace

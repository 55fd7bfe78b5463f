' Holds the four SQL Server connection values as plain settable properties, and the constructor
' fills all of them at once.
Namespace DataAccess.EntityObjects
Public Class CLS_SQLConnectionInfo
    Public Property Server As String
    Public Property UserName As String
    Public Property Password As String
    Public Property Database As String

    Public Sub New(ByVal pServer As String, ByVal pUserName As String, ByVal pPassword As String, ByVal pDatabase As String)
        Server = pServer
        UserName = pUserName
        Password = pPassword
        Database = pDatabase
    End Sub
End Class


End Namespace

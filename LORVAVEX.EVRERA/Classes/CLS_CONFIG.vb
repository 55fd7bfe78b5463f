Namespace Classes
''' <summary>
''' The loaded configuration held in GLOBAL.CONFIG.
''' </summary>
Public Class CLS_CONFIG
    Public Property SystemConnectionString As String
    Public Property CONN_STRING_BOOK As String
    Public Property ProjectCode As String
End Class
End Namespace

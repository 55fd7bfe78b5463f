' Wraps a CLS_EXEC02 instance for reading and saving option type records, looked up either by
' numeric Id or by option type name. The handler is built in the constructor, optionally with a
' connection string, and later ConnectionString assignments are forwarded to it. Save is the only
' method that adds logic: it rejects a null entity and chooses insert or update by Id.
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects

Namespace Estuder.BusinessLayer
Public Class CLS_OptionType
    Private _Handler As CLS_EXEC02

    Public Sub New()
        _Handler = New CLS_EXEC02()
    End Sub

    Public Sub New(ConnectionString As String)
        _Handler = New CLS_EXEC02(ConnectionString)
    End Sub

    Private _ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
            If _Handler IsNot Nothing Then _Handler.ConnectionString = _ConnectionString
        End Set
    End Property

    Public Function GetEntityObject(ByVal Id As Integer) As CLS_OptionTypeInfo
        Return _Handler.GetEntityObject(Id)
    End Function
    Public Function GetEntityObject(ByVal OptionType As String) As CLS_OptionTypeInfo
        Return _Handler.GetEntityObject(OptionType)
    End Function

    ''' <summary>
    ''' Resolves an option type name to its numeric Id through the handler.
    ''' </summary>
    Public Function GetId(ByVal OptionType As String) As Integer
        Return _Handler.GetId(OptionType)
    End Function

    Public Function GetOptionTypeTable() As DataTable
        Return _Handler.GetOptionTypeTable()
    End Function

    Public Function Save(ByVal ExeConfig As CLS_OptionTypeInfo) As Integer
        Try
            If ExeConfig IsNot Nothing Then
                ' Id 0 means the entity has not been saved yet, so it is inserted; otherwise it is
                ' updated.
                If ExeConfig.Id = 0 Then
                    Return _Handler.Insert(ExeConfig)
                Else
                    Return _Handler.Update(ExeConfig)
                End If
            Else
                Throw New Exception("ExeConfig cannot be null")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Exception to save de Option Type({0})", ex.Message))
            Throw New Exception(String.Format("Exception to save de Option Type({0})", ex.Message))
        End Try
    End Function

    Public Function FindBy(ByVal ExeConfig As CLS_OptionTypeInfo) As List(Of CLS_OptionTypeInfo)
        Return _Handler.FindBy(ExeConfig)
    End Function
End Class
End Namespace

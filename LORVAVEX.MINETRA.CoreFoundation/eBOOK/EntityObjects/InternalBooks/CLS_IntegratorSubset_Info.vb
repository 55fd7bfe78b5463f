' Names one subset, by key and name, that is attached to an integrator configuration through
' ConfigurationKey. FieldNames gives the matching column names, with Id stored as "NUM_DOC".
Namespace eBOOK.EntityObjects.InternalBooks

    Public Class CLS_IntegratorSubset_Info
        Public Property Id As Integer
        Public Property ConfigurationKey As String
        Public Property SubsetKey As String
        Public Property SubsetName As String

        Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const ConfigurationKey As String = "ConfigurationKey"
            Public Const SubsetKey As String = "SubsetKey"
            Public Const SubsetName As String = "SubsetName"
        End Class

    End Class
End Namespace

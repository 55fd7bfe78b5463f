' Holds one catalog configuration record, linking a catalog to a tree configuration, with the
' number of account digits and an accounting flag. The nested constants give the database column
' name for each property.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CatalogoConfigInfo

    ''' <summary>
    ''' Column names for mapping records; Id maps to "Num_Doc", not "Id", so mapping code should use
    ''' these constants instead of the property names.
    ''' </summary>
    Public Class DataBaseFieldName
        Public Const Id As String = "Num_Doc"
        Public Const Name As String = "Name"
        Public Const Code As String = "Code"
        Public Const Description As String = "Description"
        Public Const IdTreeConfig As String = "IdTreeConfig"
        Public Const IdCatalog As String = "IdCatalog"
        Public Const DigitosCta As String = "DigitosCta"
        Public Const IsCuentaContable As String = "IsCuentaContable"
    End Class

    Public Property Id() As Integer
    Public Property Name() As String
    Public Property Code() As String
    Public Property Description() As String
    Public Property IdTreeConfig() As Integer
    Public Property IdCatalog() As Integer
    Public Property DigitosCta() As Integer
    Public Property IsCuentaContable() As Double


End Class

End Namespace

' Plain record of an Id, a Clave and a Descripcion, plus constants naming their columns, where Id
' maps to Num_Doc.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_TipoMovimientosInfo
        Public Property Id As Integer
        Public Property Clave As String
        Public Property Descripcion As String

        Public Class FieldNames
            Public Const Clave As String = "Clave"
            Public Const Descripcion As String = "Descripcion"
            Public Const Id As String = "Num_Doc"

        End Class


    End Class
End Namespace

Namespace eBook.EntityObjects.InternalBooks
Partial Public Class CLS_BookTreeStructFieldInfo
    Public Class FieldNames
        Public Const Id As String = "num_doc"
        Public Const TreeCfgId As String = "TreeCfgId"
        Public Const FieldName As String = "FieldName"
        Public Const FieldDescription As String = "FieldDesc"
        Public Const Order As String = "ColOrder"

    End Class

End Class
End Namespace

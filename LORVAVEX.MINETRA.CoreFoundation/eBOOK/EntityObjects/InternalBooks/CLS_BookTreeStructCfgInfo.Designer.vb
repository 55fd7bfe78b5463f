Namespace eBook.EntityObjects.InternalBooks
Partial Public Class CLS_BookTreeStructCfgInfo
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const BookId As String = "BookId"
        Public Const Code As String = "Code"
        Public Const Title As String = "Title"
        Public Const ParentFieldName As String = "ParentFieldName"
        Public Const AllowPrintPreview As String = "AllowPrintPreview"
        Public Const AllowExportExcel As String = "AllowExportExcel"
        Public Const AllowMoveTree As String = "AllowMoveTree"
        Public Const AllowAddNew As String = "AllowAddNew"
        Public Const AllowEdit As String = "AllowEdit"
        Public Const AllowDelete As String = "AllowDelete"
        Public Const BookCategoryId As String = "BookCategoryId"
        Public Const IsAccountingCatalog As String = "IsAccountingCatalog"
        Public Const AccountCaracterNumber As String = "CaracteresCuenta"
    End Class
End Class
End Namespace

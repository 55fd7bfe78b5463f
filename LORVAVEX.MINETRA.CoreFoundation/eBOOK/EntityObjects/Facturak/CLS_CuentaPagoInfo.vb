' Carries one payment account record (id, key, description, ledger account), and FieldName gives
' each property's column name, with Id mapped to NUM_DOC.
Namespace eBook.EntityObjects.Facturak
Public Class CLS_CuentaPagoInfo

  Property Id As Integer
  Property Clave As String
  Property Descripcion As String
  Property CuentaContable As String

  Public Class FieldName
    Public Const Id As String = "NUM_DOC"
    Public Const Clave As String = "Clave"
    Public Const Descripcion As String = "Descripcion"
    Public Const CuentaContable As String = "CuentaContable"

  End Class
End Class
End Namespace

' Describes one active-user entry: who is active, when they started, and in which section and
' capture id. DataBaseFieldNames gives the column names, with Id mapped to NUM_DOC.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ActiveUsersEntity

  Property Id As Integer

  Property UsuarioActivo As String

  Property FechaDeInicio As Date

  Property Seccion As String

  Property IdCaptura As Double

  Public Class DataBaseFieldNames
    Public Const Id As String = "NUM_DOC"
    Public Const UsuarioActivo As String = "UsuarioActivo"
    Public Const FechaDeInicio As String = "FechaDeInicio"
    Public Const Seccion As String = "Seccion"
    Public Const IdCaptura As String = "IdCaptura"


  End Class

End Class
End Namespace

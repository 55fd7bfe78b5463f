' Data holder for three general settings; the Field_ constants give their column names, with Id
' mapped to num_doc, and AllowFrontReplication starts False.
Namespace CRM.EntityObjects

  Public Class CLS_GeneralConfigInfo

    Public Const Field_Id As String = "num_doc"
    Public Const Field_AllowFrontReplication As String = "FrontReplication"
    Public Const Field_ClientNextCode As String = "ClientNextCode"

    Public Property Id() As Integer
    Public Property ClientNextCode() As String = String.Empty
    Public Property AllowFrontReplication() As Boolean

  End Class

End Namespace

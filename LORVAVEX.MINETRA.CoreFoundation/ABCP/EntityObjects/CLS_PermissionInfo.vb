' Holds one permission row, with FieldName giving the column name for each property; Description
' starts as String.Empty rather than Nothing, and the numeric fields start at 0.
Namespace ABCP.EntityObjects
    Public Class CLS_PermissionInfo
        Public Class FieldName
            Public Const Id As String = "ID"
            Public Const Index As String = "PERMISO"
            Public Const Description As String = "DESPERMIT"
            Public Const SystemId As String = "CVESIST"
        End Class

        Public Property Id As Int32
        Public Property Index As Int32
        Public Property Description As String = String.Empty
        Public Property SystemId As Int32
    End Class
End Namespace

' Holds one system row, pairing each of the four properties with its column name in FieldName; all
' three strings start as Nothing.
Namespace ABCP.EntityObjects
    Public Class CLS_SystemInfo
        Public Class FieldName
            Public Const Id As String = "ID"
            Public Const Code As String = "CVESIS99"
            Public Const Description As String = "DESSIS99"
            Public Const WorkingPath As String = "DIRTRA99"
        End Class

        Public Property Id As Int32
        Public Property Code As String
        Public Property Description As String
        Public Property WorkingPath As String

    End Class
End Namespace

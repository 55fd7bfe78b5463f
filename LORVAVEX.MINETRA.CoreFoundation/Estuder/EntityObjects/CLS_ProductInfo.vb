' Holds a product record with an id and a version string, plus a fixed ProductVersion constant and
' column-name constants for both properties.
Namespace Estuder.EntityObjects

    Public Class CLS_ProductInfo

        Public Const ProductVersion As String = "5.2.3.0"


        Public Const Field_Id As String = "Id"
        Public Const Field_EstuderVersion As String = "EstuderVersion"

        Public Property Id As Int64
        Public Property EstuderVersion As String = String.Empty


        Public Sub New()
            EstuderVersion = ""
        End Sub

    End Class
End Namespace

' Holds a day-and-month date entry with a description, plus FieldNames constants for its four
' properties. Dia and Mes accept any Integer, with no range check against real calendar days.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_FechasInfo

        Public Property Id As Integer
        Public Property Dia As Integer
        Public Property Mes As Integer
        Public Property Descripcion As String

        Public Class FieldNames
            Public Const Id As String = "ID"
            Public Const Dia As String = "Dia"
            Public Const Mes As String = "Mes"
            Public Const Descripcion As String = "Descripcion"
        End Class

    End Class
End Namespace

' Holds one filter question definition as plain settable properties, plus a nested class of text
' constants paired by name with most of those properties. The class has no behaviour of its own:
' callers fill and read the properties directly. The constants are compile-time values, not data
' read at run time.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_DashboardQuestionInfo

        Public Property Id As Integer
        Public Property FilterName As String
        Public Property FilterPrompt As String
        Public Property FieldType As String
        Public Property FieldTable As String
        Public Property FieldName As String
        Public Property CompareOperator As String
        Public Property DefaultValue As String
        Public Property ReportId As Integer
        Public Property HelpId As Integer
        Public Property EnvironmentVariable As Integer
        Public Property SoloLectura As Boolean
        Public Property Obligatorio As Boolean
        ''' <summary>
        ''' FiltroPadre starts as String.Empty, while the other String properties start as Nothing,
        ''' so a check for no parent filter must test for empty text rather than Nothing.
        ''' </summary>
        Public Property FiltroPadre As String = String.Empty
        Public Property AyudaMultiple As Boolean

        ''' <summary>
        ''' These are Const values, so any assembly that refers to them copies the text at compile
        ''' time, and those callers must be rebuilt after one changes.
        ''' </summary>
        Public Class FieldsNames
            Public Const Id As String = "ID"
            Public Const FilterNAme As String = "VARIABLE"
            Public Const Description As String = "DESCRIPCION"
            Public Const FieldType As String = "TIPO_DATO"
            Public Const FieldTable As String = "TABLADATO"
            Public Const FieldName As String = "CAMPO"
            ''' <summary>
            ''' Operator is a Visual Basic keyword, so the brackets are needed to use it as a member
            ''' name.
            ''' </summary>
            Public Const [Operator] As String = "COMPARATIVO"
            Public Const DefaultValue As String = "DEFVALUE"
            Public Const ReportId As String = "ID_CONF"
            Public Const HelpId As String = "HELPID"
            Public Const EnviromentVariable As String = "ENVIRONMENTVARIABLE"
            Public Const Obligatorio As String = "Obligatorio"
            Public Const SoloLectura As String = "SoloLectura"
            Public Const FiltroPadre As String = "FiltroPadre"
            Public Const AyudaMultiple As String = "AyudaMultiple"
        End Class

    End Class
End Namespace

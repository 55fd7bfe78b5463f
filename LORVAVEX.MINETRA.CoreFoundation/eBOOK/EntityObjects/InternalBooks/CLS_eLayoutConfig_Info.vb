' Describes the shape of a layout file: its extension, how fields are split, the line ending and
' the decimal separator, with constants for the columns.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_eLayoutConfig_Info
        Public Enum SeparationTypes
            Separador = 0
            Longitud = 1
        End Enum

        Public Property Id As Integer
        Public Property Name As String
        Public Property Description As String
        Public Property FileExtention As String
        ''' <summary>
        ''' Stored as Integer: 0 corresponds to SeparationTypes.Separador and 1 to Longitud, and
        ''' nothing in this class rejects any other value.
        ''' </summary>
        Public Property SeparationType As Integer
        Public Property Separator As String
        Public Property EndLine As String
        Public Property DecimalSeparator As String

        Public Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const FileExtention As String = "FileExtention"
            Public Const SeparationType As String = "SeparationType"
            Public Const Separator As String = "Separator"
            Public Const EndLine As String = "EndLine"
            Public Const DecimalSeparator As String = "DecimalSeparator"

        End Class
    End Class
End Namespace

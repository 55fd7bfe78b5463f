' A plain record of one table entry: its properties hold a code, description, table name, six
' field values with six headers, two integer ids and a status, and the nested FieldName constants
' give the column-name string for each property.
Namespace eBook.EntityObjects
Public Class CLS_TabEstInfo
    ''' <summary>
    ''' Constant names match the property names one to one, while the string values are the column
    ''' names; editing a string changes only the name used, not the property.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "Tab_id"
        Public Const Code As String = "Clave"
        Public Const Description As String = "Descrip"
        Public Const TableName As String = "TabNom"
        Public Const Field1 As String = "Campo1"
        Public Const Field2 As String = "Campo2"
        Public Const Field3 As String = "Campo3"
        Public Const Field4 As String = "Campo4"
        Public Const Field5 As String = "Campo5"
        Public Const Field6 As String = "Campo6"
        Public Const Header1 As String = "Header1"
        Public Const Header2 As String = "Header2"
        Public Const Header3 As String = "Header3"
        Public Const Header4 As String = "Header4"
        Public Const Header5 As String = "Header5"
        Public Const Header6 As String = "Header6"
        Public Const MultipleBookId As String = "BLQMulti"
        Public Const FilterId As String = "FilterId"
        Public Const Status As String = "Estatus"
    End Class
    ''' <summary>
    ''' With default numbering, Inactive is 0 and Active is 1, so reordering these members would
    ''' change both values.
    ''' </summary>
    Enum eStatus
        Inactive
        Active
    End Enum

    Public Property Id As Integer
    Public Property Code As String
    Public Property Description As String
    Public Property TableName As String
    Public Property Field1 As String
    Public Property Field2 As String
    Public Property Field3 As String
    Public Property Field4 As String
    Public Property Field5 As String
    Public Property Field6 As String
    Public Property Header1 As String
    Public Property Header2 As String
    Public Property Header3 As String
    Public Property Header4 As String
    Public Property Header5 As String
    Public Property Header6 As String
    Public Property MultipleBookId As Integer
    Public Property FilterId As Integer
    ''' <summary>
    ''' New instances start as Active rather than the enum's zero value, Inactive.
    ''' </summary>
    Public Property Status As eStatus = eStatus.Active
End Class
End Namespace

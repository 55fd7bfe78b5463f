' Holds one field definition: the field's name, type and section, an id in ConfigurationId, and
' four Boolean flags. The nested DBFieldName class gives a column-name string for each of the nine
' properties.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_PolicyFieldConfigInfo

#Region "CAMPOS"
    Public Property Id As Integer
    Public Property ConfigurationId As Integer
    ''' <summary>
    ''' The three strings start as String.Empty and the flags start False, so a new instance holds
    ''' no Nothing values.
    ''' </summary>
    Public Property FieldName As String = String.Empty
    Public Property FieldType As String = String.Empty
    Public Property SectionType As String = String.Empty
    Public Property IsGroup As Boolean
    Public Property IsCharge As Boolean
    Public Property IsCredit As Boolean
    Public Property IsIdCaptura As Boolean
#End Region
#Region "NOMBRES CAMPOS BASE DE DATOS"
    Public Class DBFieldName
        Public Const Id As String = "Num_doc"
        Public Const ConfigurationId As String = "IdCaptura"
        Public Const FieldName As String = "NombreCampo"
        Public Const FieldType As String = "TipoCampo"
        Public Const SectionType As String = "Seccion"
        ''' <summary>
        ''' The flag constants carry a Field suffix that the properties lack; for example, IsGroup
        ''' maps through IsGroupField to "IsGrupo".
        ''' </summary>
        Public Const IsGroupField As String = "IsGrupo"
        Public Const IsChargeField As String = "IsCargo"
        Public Const IsCreditField As String = "IsAbono"
        Public Const IsIdCaptura As String = "IsIdCaptura"
    End Class
#End Region
End Class
End Namespace

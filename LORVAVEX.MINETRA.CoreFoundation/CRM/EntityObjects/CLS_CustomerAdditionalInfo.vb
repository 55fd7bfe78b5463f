' Plain data holder whose auto-properties keep one record's values, while the nested FieldName
' constants give the matching column names; nothing here reads or writes a row.
Namespace CRM.EntityObjects

  Public Class CLS_CustomerAdditionalInfo

    '''''''''''''''''''''''''''''''
    ' -- INFORMACION DE TABLA -- '
    '''''''''''''''''''''''''''''''

    ' NOMBRE DE TABLA : CRM_dtCliAdd
    ' LLAVE(S)        : Id
    '''''''''''''''''''''''''''''''

    Public Enum eRelationType

      ''' <summary>
      ''' OneToMany is implicitly 1, and RelationType starts as OneToOne, the 0 member.
      ''' </summary>
      OneToOne = 0
      OneToMany

    End Enum

    Public Class FieldName

      ''' <summary>
      ''' Id maps to num_doc and RelationFieldName maps to RelationField, not to their own names.
      ''' </summary>
      Public Const Id As String = "num_doc"
      Public Const BookId As String = "BookId"
      Public Const PageName As String = "PageName"
      Public Const PageDescription As String = "PageDescription"
      Public Const RelationType As String = "RelationType"
      Public Const RelationFieldName As String = "RelationField"
      Public Const ViewId As String = "ViewId"

    End Class

    Public Property Id As Integer
    Public Property BookId As Integer
    Public Property PageName() As String = String.Empty
    Public Property PageDescription() As String = String.Empty
    Public Property RelationType As eRelationType
    Public Property RelationFieldName As String = String.Empty
    Public Property ViewId As Integer

  End Class

End Namespace

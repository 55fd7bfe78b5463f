' Describes one tab page tied to a book, a view and a configuration record, with a FieldName class
' mapping each property to its column and an enum giving how the page relates to its parent.
Namespace eBook.EntityObjects.InternalBooks
    Public Class CLS_IntegradorPestanasInfo

#Region " Constructors "

        ''' <summary>
        ''' Starts the three text properties as empty strings so a new instance never has them as
        ''' Nothing; CampoPadreRelacional is not set here and stays Nothing.
        ''' </summary>
        Public Sub New()
            PageName = String.Empty
            PageDescription = String.Empty
            RelationFieldName = String.Empty
        End Sub

#End Region

#Region " Enums "

        Public Enum eRelationType
            OneToOne = 0
            OneToMany = 1
        End Enum

#End Region

#Region " Constants "

        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const BookId As String = "BookId"
            Public Const PageName As String = "PageName"
            Public Const PageDescription As String = "PageDescription"
            Public Const RelationType As String = "RelationType"
            ''' <summary>
            ''' The RelationFieldName property maps to the column RelationField, so the constant's
            ''' name and its text differ.
            ''' </summary>
            Public Const RelationFieldName As String = "RelationField"
            Public Const IdConfiguracion As String = "IdConfiguracion"
            Public Const ViewId As String = "ViewId"
            Public Const OrderIndex As String = "OrderIndex"
            Public Const CampoPadreRelacional As String = "CampoPadreRelacional"
        End Class

#End Region

#Region " Members "

        Public Property Id As Integer
        Public Property BookId As Integer
        Public Property PageName As String
        Public Property PageDescription As String
        Public Property RelationType As eRelationType
        Public Property RelationFieldName As String
        Public Property IdConfiguracion As Integer
        Public Property ViewId As Integer
        Public Property OrderIndex As Integer
        Public Property CampoPadreRelacional As String

#End Region

    End Class
End Namespace

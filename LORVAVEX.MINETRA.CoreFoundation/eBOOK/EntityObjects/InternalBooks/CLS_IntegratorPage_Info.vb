' Describes one page of an integrator configuration: its order, its capture or query type, whether
' its relation is one-to-one or one-to-many, and the book, view and report it uses.
' FieldsRelations pairs a parent field name with a field name on this page. FieldNames gives the
' column names for pages, and the nested Details class gives them for the relation rows.
Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks

    Public Class CLS_IntegratorPage_Info
        Public Property Id As Integer
        Public Property ConfigurationKey As String
        Public Property Name As String
        Public Property Description As String
        Public Property RelationType As eRelationType
        Public Property OrderIndex As Integer
        Public Property PageType As ePageType
        Public Property BookName As String
        Public Property ViewKey As String
        Public Property ReportKey As String
        Public Property FieldsRelations As List(Of CLS_FieldRelation_Info)

        ''' <summary>
        ''' Creates an empty FieldsRelations list, so callers can add relations without a null
        ''' check.
        ''' </summary>
        Public Sub New()
            FieldsRelations = New List(Of CLS_FieldRelation_Info)
        End Sub

        ''' <summary>
        ''' Values are 0 and 1, so a new page defaults to ONE_TO_ONE; in the same way, PageType
        ''' defaults to CAPTURE.
        ''' </summary>
        Public Enum eRelationType
            <Description("Uno a Uno")> ONE_TO_ONE = 0
            <Description("Uno a Muchos")> ONE_TO_MANY
        End Enum

        Public Enum ePageType
            <Description("Captura")> CAPTURE = 0
            <Description("Consulta")> QUERY
        End Enum

        Class FieldNames
            Public Const Id As String = "NUM_DOC"
            Public Const ConfigurationKey As String = "ConfigurationKey"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const RelationType As String = "RelationType"
            Public Const OrderIndex As String = "OrderIndex"
            Public Const PageType As String = "PageType"
            Public Const BookName As String = "BookName"
            Public Const ViewKey As String = "ViewKey"
            Public Const ReportKey As String = "ReportKey"
            ''' <summary>
            ''' Column names for field relation rows; their Id maps to "idDet" rather than
            ''' "NUM_DOC".
            ''' </summary>
            Class Details
                Public Const Id As String = "idDet"
                Public Const ParentFieldName As String = "ParentFieldName"
                Public Const FieldName As String = "FieldName"
            End Class
        End Class


        Public Class CLS_FieldRelation_Info
            Public Property Id As Integer
            Public Property ParentFieldName As String
            Public Property FieldName As String
        End Class
    End Class

End Namespace

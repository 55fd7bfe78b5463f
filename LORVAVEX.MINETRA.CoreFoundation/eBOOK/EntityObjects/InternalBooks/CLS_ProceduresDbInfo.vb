' Holds one procedure record as seven properties, and the nested DataBaseFieldNames class gives a
' column-name string for each of them.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ProceduresDbInfo
    Public Property Id As Integer
    ''' <summary>
    ''' These strings have no initializer, so they are Nothing until assigned.
    ''' </summary>
    Public Property Code As String
    Public Property Name As String
    Public Property Description As String
    Public Property StoredProcedure As String
    Public Property InteractiveMode As Boolean
    ''' <summary>
    ''' The matching constant below is spelled ConfirmationMessage, so any code that pairs
    ''' properties with constants by name must handle this pair separately.
    ''' </summary>
    Public Property ConfirmationMenssage As String
#Region "NOMBRE CAMPOS DB"
    Public Class DataBaseFieldNames
        Public Const Id As String = "NUM_DOC"
        Public Const Code As String = "Code"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
        Public Const StoredProcedure As String = "StoredProcedure"
        Public Const InteractiveMode As String = "InteractiveMode"
        Public Const ConfirmationMessage As String = "ConfirmationMessage"
    End Class
#End Region
End Class
End Namespace

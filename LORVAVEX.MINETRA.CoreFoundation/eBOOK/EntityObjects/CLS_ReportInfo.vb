' Holds the settings for one report as plain properties, with no behavior of its own. Defaults
' come from the property initializers only. The nested enum types the report's kind, and the
' nested FieldsNames class keeps a string constant for each property. Not every constant is named
' after its property.
Namespace eBook.EntityObjects
Public Class CLS_ReportInfo
    Public Property Id As Integer
    Public Property Name As String
    ''' <summary>
    ''' The string properties start as String.Empty, so a new instance has no Nothing strings among
    ''' them. Name has no initializer and stays Nothing.
    ''' </summary>
    Public Property Configuration As String = String.Empty
    Public Property IsBasic As Boolean = False
    Public Property SQLStatement As String = String.Empty
    ''' <summary>
    ''' ReporteX, IsActive and ActualizarPorChk start True. The other Booleans start False.
    ''' </summary>
    Public Property ReporteX As Boolean = True
    Public Property BookWorkSpaceId As Integer
    Public Property StoredProcedure As String = String.Empty
    Public Property IsActive As Boolean = True
    Public Property IsCommonTemplate As Boolean = False
    Public Property GenerateXls As Boolean
    Public Property GenerateXml As Boolean
    Public Property IdMailHelp As Integer
    Public Property Description As String = String.Empty
    ''' <summary>
    ''' With no initializer, a new instance gets ReportesDeUsuario, because that member is 0.
    ''' </summary>
    Public Property ReportType As eReportType
    Public Property ActualizarPorChk As Boolean = True

    ''' <summary>
    ''' Each member has an explicit value, so reordering the members does not change the number
    ''' behind each one.
    ''' </summary>
    Public Enum eReportType
        ReportesDeUsuario = 0
        ReportesDeLosModulos = 1
        ReportesInternos = 2
    End Enum

    ''' <summary>
    ''' Several constant names differ from their properties, for example Basico for IsBasic,
    ''' BookWorkspaceId for BookWorkSpaceId and MailHelpId for IdMailHelp.
    ''' </summary>
    Public Class FieldsNames
        Public Const Id As String = "ID"
        Public Const Name As String = "NOMBRE"
        Public Const Configuration As String = "CADENA"
        Public Const Basico As String = "BASICO"
        Public Const SQLStatement As String = "SENTENCIASQL"
        Public Const ReporteX As String = "REPORTEX"
        Public Const BookWorkspaceId As String = "TABLERO"
        Public Const StoredProcedure As String = "STOREDPROC"
        Public Const IsActive As String = "ESTATUS"
        Public Const IsCommonTemplate As String = "COMMON_TEMPLATE"
        Public Const GenerateXls As String = "GENERATEXLS"
        Public Const GenerateXml As String = "GENERATEXML"
        Public Const MailHelpId As String = "IdHelpMail"
        Public Const Description As String = "Description"
        Public Const ReportType As String = "ReportType"
        Public Const ActualizarPorChk As String = "ActualizarPorChk"

    End Class
End Class
End Namespace

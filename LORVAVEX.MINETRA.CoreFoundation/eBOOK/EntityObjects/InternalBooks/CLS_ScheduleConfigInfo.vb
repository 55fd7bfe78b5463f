' Holds one schedule configuration as a plain object: code, name, description, a book id, three
' help ids, three report ids and three mail template ids, along with flags and Help2 filter
' settings. The nested DatabaseFieldName class gives the column name for each property, so code
' that reads or writes a record can use those constants instead of literal column names. No logic
' runs here except ToString.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Vistas
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreProcess.Vistas
Imports LORVAVEX.EVRERA._QueryHandler

Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_ScheduleConfigInfo

#Region " Construcotres "
		Public Sub New()
		End Sub
#End Region

#Region " Propiedades "

		''' <summary>
		''' These attributes only affect design-time tools such as a PropertyGrid: Id is shown and
		''' editable, with the display name "Id", under the "Datos" category.
		''' </summary>
		<Description("Indica el id de la configuracion de la agenda."), [ReadOnly](False),
		Bindable(False), Browsable(True), DesignOnly(False),
		Category("Datos"), DisplayName("Id")>
		Public Property Id As Integer

		''' <summary>
		''' Code, Name, Description and ViewName start as empty strings. The Help2 filter strings
		''' and EsAvanzada start as Nothing, so reads of those can return Nothing.
		''' </summary>
		Public Property Code As String = String.Empty

		Public Property Name As String = String.Empty

		Public Property Description As String = String.Empty

		Public Property BookId As Integer

		Public Property Help1Id As Integer

		Public Property Help2Id As Integer

		Public Property Help3Id As Integer

		Public Property IsPublic As Boolean

		Public Property ViewName As String = String.Empty

		Public Property SeguimientoAlTerminar As Boolean

		Public Property Notificar As Boolean

		Public Property CampoFiltroHelp2 As String

		Public Property ValorFiltroHelp2 As String

		Public Property FiltroCadenaHelp2 As String

		Public Property ReportId1 As Integer

		Public Property ReportId2 As Integer

		Public Property ReportId3 As Integer

		Public Property MailTemplateId1 As Integer

		Public Property MailTemplateId2 As Integer

		Public Property MailTemplateId3 As Integer

		''' <summary>
		''' This flag-like value is stored as text, not Boolean, and its column constant below has
		''' the same name.
		''' </summary>
		Public Property EsAvanzada As String

#End Region

#Region " Metodos Publicos "
		''' <summary>
		''' Devuelve el nombre de la agenda.
		''' </summary>
		Public Overrides Function ToString() As String
			' Lets list and combo controls show the schedule by its name. It returns an empty
			' string until Name is assigned.
			Return Me.Name
		End Function
#End Region

#Region " Miembros estaticos "
		Public Class DatabaseFieldName
			''' <summary>
			''' Id is the only property whose column name differs from the property name; every
			''' other constant repeats its property's name.
			''' </summary>
			Public Const Id As String = "NUM_DOC"
			Public Const Code As String = "Code"
			Public Const Name As String = "Name"
			Public Const Description As String = "Description"
			Public Const BookId As String = "BookId"
			Public Const Help1Id As String = "Help1Id"
			Public Const Help2Id As String = "Help2Id"
			Public Const Help3Id As String = "Help3Id"
			Public Const IsPublic As String = "IsPublic"
			Public Const ViewName As String = "ViewName"
			Public Const SeguimientoAlTerminar As String = "SeguimientoAlTerminar"
			Public Const Notificar As String = "Notificar"
			Public Const CampoFiltroHelp2 As String = "CampoFiltroHelp2"
			Public Const ValorFiltroHelp2 As String = "ValorFiltroHelp2"
			Public Const FiltroCadenaHelp2 As String = "FiltroCadenaHelp2"
			Public Const ReportId1 As String = "ReportId1"
			Public Const ReportId2 As String = "ReportId2"
			Public Const ReportId3 As String = "ReportId3"
			Public Const MailTemplateId1 As String = "MailTemplateId1"
			Public Const MailTemplateId2 As String = "MailTemplateId2"
			Public Const MailTemplateId3 As String = "MailTemplateId3"
			Public Const EsAvanzada As String = "EsAvanzada"
		End Class
#End Region
	End Class

End Namespace

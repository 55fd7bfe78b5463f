Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.EntityObjects
''' <summary>
''' Settings of one ledger book. A new instance starts Active, with both folios at 1 and the
''' creation, close and modification dates all set to Today with no time part. Most strings start
''' empty, but DetailTableName, ModuleName and sobrenombre start as Nothing.
''' </summary>
Public Class CLS_BookInfo

    ''' <summary>
    ''' Identificador del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As Integer

    ''' <summary>
    ''' Nombre del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property Name() As String = String.Empty

    ''' <summary>
    ''' Descripcion/Comentarios del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property Description() As String = String.Empty

    ''' <summary>
    ''' Identificador de la Plantilla del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property TemplateId() As Integer

    ''' <summary>
    ''' Fecha de Creación del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property CreateDate() As Date = Today

    ''' <summary>
    ''' Fecha de Cierre del Libro
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CloseDate() As Date = Today

    ''' <summary>
    ''' Folio Inicial del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property InitialFolio() As Integer = 1

    ''' <summary>
    ''' Folio Actual del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property ActualFolio() As Integer = 1

    ''' <summary>
    ''' Estatus del Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property Status() As eStatus = eStatus.Active

    ''' <summary>
    ''' Ultimo usuario que registro movimiento sobre el Libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>    
    Public Property LastUser() As String = String.Empty

    ''' <summary>
    ''' Ultima modificacion realizada al libro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LastModification() As Date = Today

    ''' <summary>
    ''' Propiedad del libro que indica la seccion de presentacion de los reportes o consultas: Balance General, Estado de Resultados, etc.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Report1() As String = String.Empty

    ''' <summary>
    ''' Propiedad que indica la posicion dentro de la seccion que tiene el libro.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Position() As Integer

    Public Property isMonthlyBook() As Boolean = False


    Public Property Report2() As String = String.Empty
    Public Property OptionalProcess() As String = String.Empty
    Public Property OptionalParameters() As String = String.Empty
    Public Property MandatoryProcess() As String = String.Empty
    Public Property MandatoryParameters() As String = String.Empty

    ''' <summary>
    ''' These four flags are set independently of each other. Nothing in this class stops more than
    ''' one of them from being True at once.
    ''' </summary>
    Public Property IsVirtualBook() As Boolean = False
    Public Property IsWorkSpace() As Boolean = False
    Public Property IsInternalBook() As Boolean = False
    Public Property IsExcelBook() As Boolean = False

    Public Property PartialName1() As String = String.Empty
    Public Property PartialName2() As String = String.Empty
    Public Property PartialName3() As String = String.Empty
    Public Property PartialName4() As String = String.Empty
    Public Property PartialName5() As String = String.Empty

    Public Property TaskList1() As Integer
    Public Property TaskList2() As Integer

    Public Property Folder() As String = String.Empty
    Public Property HeaderTableName() As String = String.Empty
    ''' <summary>
    ''' This property has no initializer, so it starts as Nothing rather than String.Empty. Check
    ''' for Nothing before calling string methods on it.
    ''' </summary>
    Public Property DetailTableName() As String

    Public Property IsForModule() As Boolean
    ''' <summary>
    ''' Like DetailTableName, this starts as Nothing, not as an empty string.
    ''' </summary>
    Public Property ModuleName() As String
    Public Property IdObjetoObligatorio() As Integer



#Region "Extension 25 Junio 2016"
    ''' <summary>
    ''' The value is kept as text and converted on each read. Any Integer assigned through the
    ''' setter converts back unchanged, for example 42 is stored as "42" and read back as 42.
    ''' </summary>
    Property projectId As Integer
        Get
            Return CInt(Me.m_projectId)
        End Get
        Set(value As Integer)
            ' A later change that puts a non-numeric string into m_projectId would make the
            ' getter's CInt throw.
            Me.m_projectId = CStr(value)
        End Set
    End Property
    Private m_projectId As [String]
#End Region

#Region "Extension 01 Julio 2016"
    Property sobrenombre As String
        Get
            Return Me.mSobrenombre
        End Get
        Set(value As String)
            Me.mSobrenombre = value
        End Set
    End Property
    ''' <summary>
    ''' This field has no initializer, so sobrenombre returns Nothing until it is set.
    ''' </summary>
    Private mSobrenombre As [String]
#End Region


    ''' <summary>
    ''' Each constant's text equals the name of the property it refers to. Keep them the same if a
    ''' property is renamed.
    ''' </summary>
    Public Class FieldName
        Public Const IsForModule As String = "IsForModule"
        Public Const ModuleName As String = "ModuleName"
        Public Const IdObjetoObligatorio As String = "IdObjetoObligatorio"
    End Class

    ''' <summary>
    ''' Estado del Libro
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum eStatus
        ''' <summary>
        ''' Activo
        ''' </summary>
        ''' <remarks></remarks>
        Active = 0

        ''' <summary>
        ''' Inactivo
        ''' </summary>
        ''' <remarks></remarks>
        Inactive = 1
    End Enum


End Class
End Namespace

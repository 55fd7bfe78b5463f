' Types that XmlSerializer maps to XML for calls to a SOAP license web service. AuthSoapHd travels
' in the SOAP header and carries a user name, a password and any extra attributes. CLS_ClientInfo,
' CLS_FoliosControlInfo and CLS_LicenseInfo are property bags for client, folio-movement and
' license records exchanged in message bodies. None of them has logic beyond storing and returning
' field values. XmlSerializer reads and writes each type through its public properties, so
' property names, types and the namespace in each XmlType attribute define the XML that is sent
' and accepted. The enums eClientType, eStatus and eType appear as property types and are written
' as their member names.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraLicenseService

    ''' <summary>
    ''' The XmlType and XmlRoot namespace must match the service's own, or the header element will
    ''' not be recognized; IsNullable False means a Nothing header is left out rather than written
    ''' with xsi:nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=False)>
    Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' Unset credential fields stay Nothing, and XmlSerializer omits elements whose string
        ''' value is Nothing, so the header is sent without them.
        ''' </summary>
        Private userNameField As String

        Private passwordField As String

        ''' <summary>
        ''' Holds attributes on the header element that match no property.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Written as plain element text inside the header; the value is passed through exactly as
        ''' set, with no trimming or checks.
        ''' </summary>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set(value As String)
                Me.userNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Sent as element text alongside UserName; this class applies no encoding or hashing to
        ''' it.
        ''' </summary>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set(value As String)
                Me.passwordField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlAnyAttribute captures every unmapped attribute on the header element when reading and
        ''' writes them back when serializing; the array is Nothing when none were present.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set(value As System.Xml.XmlAttribute())
                Me.anyAttrField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' No XmlRoot is declared, so this type appears only nested inside other elements under the
    ''' XmlType namespace; XmlSerializer builds it through the implicit public parameterless
    ''' constructor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Class CLS_ClientInfo

        Private idField As Integer

        Private codeField As String

        Private nameField As String

        Private addressField As String

        Private emailField As String

        Private passwordField As String

        Private commentsField As String

        Private creationDateField As Date

        Private parentIdField As Integer

        Private clientTypeField As eClientType

        Private phoneNumberField As String

        ''' <summary>
        ''' Every value-type property such as Id is always written, so an unset Id goes out as 0
        ''' rather than being left out.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set(value As Integer)
                Me.idField = value
            End Set
        End Property

        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set(value As String)
                Me.codeField = value
            End Set
        End Property

        ''' <summary>
        ''' Like every string property in this file, Name is omitted from the XML when it is Nothing
        ''' and written as an empty element when it is an empty string.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set(value As String)
                Me.nameField = value
            End Set
        End Property

        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set(value As String)
                Me.addressField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set(value As String)
                Me.emailField = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set(value As String)
                Me.passwordField = value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set(value As String)
                Me.commentsField = value
            End Set
        End Property

        ''' <summary>
        ''' An unset Date holds Date.MinValue (0001-01-01 00:00:00), and that value is what gets
        ''' serialized.
        ''' </summary>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set(value As Date)
                Me.creationDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to 0 when never assigned; nothing here checks that it refers to another client.
        ''' </summary>
        Public Property ParentId() As Integer
            Get
                Return Me.parentIdField
            End Get
            Set(value As Integer)
                Me.parentIdField = value
            End Set
        End Property

        ''' <summary>
        ''' The eClientType value is written as the name of its enum member.
        ''' </summary>
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set(value As eClientType)
                Me.clientTypeField = value
            End Set
        End Property

        ''' <summary>
        ''' PhoneNumber is kept as free text, so any formatting is up to whoever sets it.
        ''' </summary>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set(value As String)
                Me.phoneNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A folio-control record whose identifiers and amounts are held as Single rather than Integer
    ''' or Decimal.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Class CLS_FoliosControlInfo

        Private idField As Integer

        ''' <summary>
        ''' Single stores whole numbers exactly only up to 16,777,216 (2^24); assigning 16,777,217
        ''' stores 16,777,216, so large identifiers are rounded.
        ''' </summary>
        Private idLicenciaField As Single

        Private idProductoField As Single

        ''' <summary>
        ''' Cargo and Credito are two independent Single values; nothing in this class derives one
        ''' from the other or computes a balance.
        ''' </summary>
        Private cargoField As Single

        Private creditoField As Single

        Private referenciaField As String

        Private origenField As String

        Private usrMovimientoField As String

        ''' <summary>
        ''' OrderId is a Single as well, so the 16,777,216 limit on exact whole numbers applies to
        ''' it too.
        ''' </summary>
        Private orderIdField As Single

        Private descLicenciaField As String

        Private descProductoField As String

        ''' <summary>
        ''' The lowercase property name becomes the element name id, and because XML names are
        ''' case-sensitive it will not match an element named Id.
        ''' </summary>
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set(value As Integer)
                Me.idField = value
            End Set
        End Property

        Public Property IdLicencia() As Single
            Get
                Return Me.idLicenciaField
            End Get
            Set(value As Single)
                Me.idLicenciaField = value
            End Set
        End Property

        Public Property IdProducto() As Single
            Get
                Return Me.idProductoField
            End Get
            Set(value As Single)
                Me.idProductoField = value
            End Set
        End Property

        Public Property Cargo() As Single
            Get
                Return Me.cargoField
            End Get
            Set(value As Single)
                Me.cargoField = value
            End Set
        End Property

        Public Property Credito() As Single
            Get
                Return Me.creditoField
            End Get
            Set(value As Single)
                Me.creditoField = value
            End Set
        End Property

        Public Property Referencia() As String
            Get
                Return Me.referenciaField
            End Get
            Set(value As String)
                Me.referenciaField = value
            End Set
        End Property

        Public Property Origen() As String
            Get
                Return Me.origenField
            End Get
            Set(value As String)
                Me.origenField = value
            End Set
        End Property

        ''' <summary>
        ''' UsrMovimiento is free text; this type applies no lookup or validation to it.
        ''' </summary>
        Public Property UsrMovimiento() As String
            Get
                Return Me.usrMovimientoField
            End Get
            Set(value As String)
                Me.usrMovimientoField = value
            End Set
        End Property

        Public Property OrderId() As Single
            Get
                Return Me.orderIdField
            End Get
            Set(value As Single)
                Me.orderIdField = value
            End Set
        End Property

        ''' <summary>
        ''' DescLicencia and DescProducto are plain strings carried next to the numeric ids; nothing
        ''' here keeps them consistent with those ids.
        ''' </summary>
        Public Property DescLicencia() As String
            Get
                Return Me.descLicenciaField
            End Get
            Set(value As String)
                Me.descLicenciaField = value
            End Set
        End Property

        Public Property DescProducto() As String
            Get
                Return Me.descProductoField
            End Get
            Set(value As String)
                Me.descProductoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A license record; every Date, Integer and Boolean member is always serialized, so unset ones
    ''' are written with their defaults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>
    Public Class CLS_LicenseInfo

        Private idField As Integer

        Private serialKeyField As String

        ''' <summary>
        ''' Holds a client identifier as a plain Integer; nothing here links it to a CLS_ClientInfo
        ''' instance.
        ''' </summary>
        Private clientIdField As Integer

        Private creationDateField As Date

        ''' <summary>
        ''' No ordering against CreationDate is enforced; if it is never assigned, ExpirationDate is
        ''' sent as Date.MinValue.
        ''' </summary>
        Private expirationDateField As Date

        ''' <summary>
        ''' MaximumProjects and MaximumUsers default to 0 and accept any Integer, including negative
        ''' values.
        ''' </summary>
        Private maximumProjectsField As Integer

        Private maximumUsersField As Integer

        ''' <summary>
        ''' The eStatus value is written as its member name.
        ''' </summary>
        Private statusField As eStatus

        Private verificationDateField As Date

        ''' <summary>
        ''' LicenseType uses the eType enum and is written as its member name.
        ''' </summary>
        Private licenseTypeField As eType

        Private licenseKeyField As String

        ''' <summary>
        ''' A new instance reports False here until it is set explicitly, which is the opposite of
        ''' what the name suggests for a record that has not been filled in.
        ''' </summary>
        Private hasNeverBeenUsedField As Boolean

        Private securityCodeField As String

        Private emailField As String

        Private secretQuestionField As String

        ''' <summary>
        ''' SecretQuestion and SecretAnswer are stored and sent as plain strings exactly as set.
        ''' </summary>
        Private secretAnswerField As String

        ''' <summary>
        ''' IsLibrary and LibraryName are independent: setting the flag does not require a name, and
        ''' a name may be present while the flag is False.
        ''' </summary>
        Private isLibraryField As Boolean

        Private libraryNameField As String

        Private commentField As String

        ''' <summary>
        ''' IsMaster defaults to False and is always serialized.
        ''' </summary>
        Private isMasterField As Boolean

        ''' <summary>
        ''' Uses the same eClientType enum as CLS_ClientInfo.ClientType, so a value in either class
        ''' maps to the same member names.
        ''' </summary>
        Private clientTypeField As eClientType

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set(value As Integer)
                Me.idField = value
            End Set
        End Property

        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set(value As String)
                Me.serialKeyField = value
            End Set
        End Property

        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set(value As Integer)
                Me.clientIdField = value
            End Set
        End Property

        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set(value As Date)
                Me.creationDateField = value
            End Set
        End Property

        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set(value As Date)
                Me.expirationDateField = value
            End Set
        End Property

        Public Property MaximumProjects() As Integer
            Get
                Return Me.maximumProjectsField
            End Get
            Set(value As Integer)
                Me.maximumProjectsField = value
            End Set
        End Property

        Public Property MaximumUsers() As Integer
            Get
                Return Me.maximumUsersField
            End Get
            Set(value As Integer)
                Me.maximumUsersField = value
            End Set
        End Property

        Public Property Status() As eStatus
            Get
                Return Me.statusField
            End Get
            Set(value As eStatus)
                Me.statusField = value
            End Set
        End Property

        Public Property VerificationDate() As Date
            Get
                Return Me.verificationDateField
            End Get
            Set(value As Date)
                Me.verificationDateField = value
            End Set
        End Property

        Public Property LicenseType() As eType
            Get
                Return Me.licenseTypeField
            End Get
            Set(value As eType)
                Me.licenseTypeField = value
            End Set
        End Property

        Public Property LicenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set(value As String)
                Me.licenseKeyField = value
            End Set
        End Property

        Public Property HasNeverBeenUsed() As Boolean
            Get
                Return Me.hasNeverBeenUsedField
            End Get
            Set(value As Boolean)
                Me.hasNeverBeenUsedField = value
            End Set
        End Property

        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set(value As String)
                Me.securityCodeField = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set(value As String)
                Me.emailField = value
            End Set
        End Property

        Public Property SecretQuestion() As String
            Get
                Return Me.secretQuestionField
            End Get
            Set(value As String)
                Me.secretQuestionField = value
            End Set
        End Property

        Public Property SecretAnswer() As String
            Get
                Return Me.secretAnswerField
            End Get
            Set(value As String)
                Me.secretAnswerField = value
            End Set
        End Property

        Public Property IsLibrary() As Boolean
            Get
                Return Me.isLibraryField
            End Get
            Set(value As Boolean)
                Me.isLibraryField = value
            End Set
        End Property

        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set(value As String)
                Me.libraryNameField = value
            End Set
        End Property

        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set(value As String)
                Me.commentField = value
            End Set
        End Property

        Public Property IsMaster() As Boolean
            Get
                Return Me.isMasterField
            End Get
            Set(value As Boolean)
                Me.isMasterField = value
            End Set
        End Property

        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set(value As eClientType)
                Me.clientTypeField = value
            End Set
        End Property
    End Class

End Namespace

' Defines the objects that cross the wire as XML to and from the license web service. There is a
' SOAP header class that carries a user name and password, and four data classes describing a
' client, a folios control entry, a license and a project. Every class is only read/write
' properties over private fields, with no logic. XmlSerializer turns each public property into an
' element named exactly after it, so those names are the contract with the service. Value-type
' members (Integer, Single, Decimal, Boolean, Date) are always written, so an unset one is sent as
' its default instead of being left out.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MinetraMxLicenseService

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Partial Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Inheriting SoapHeader lets an instance of this class be serialized into a SOAP message
        ''' header, with UserName and Password as its child elements. XmlRoot with IsNullable false
        ''' means the root element is never written as a nil element.
        ''' </summary>
        Private userNameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' XmlAnyAttribute gathers any attributes on the header element that match no member here.
        ''' This lets unknown attributes survive a read followed by a write. Nothing means no such
        ''' attributes were present.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                ' Returns Nothing until set; no default value is supplied.
                Return Me.userNameField
            End Get
            Set
                ' No validation runs. A Nothing value makes XmlSerializer leave the element out,
                ' while an empty string is written as an empty element.
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                ' The array is stored as given; setting Nothing drops every extra attribute on the
                ' next serialization.
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CLS_ClientInfo
        
        ''' <summary>
        ''' A client record. The Integer members default to 0, and 0 is sent when they are unset, so
        ''' the receiver cannot tell an unset Id from a real 0. ParentId is a plain integer, and
        ''' nothing here checks that it names an existing client or differs from Id.
        ''' </summary>
        Private idField As Integer
        
        Private codeField As String
        
        Private nameField As String
        
        Private addressField As String
        
        Private emailField As String
        
        Private passwordField As String
        
        Private commentsField As String
        
        ''' <summary>
        ''' An unset CreationDate holds Date.MinValue and is still serialized, as
        ''' 0001-01-01T00:00:00. Date is a value type and the class has no matching Specified flag
        ''' to suppress it.
        ''' </summary>
        Private creationDateField As Date
        
        Private parentIdField As Integer
        
        ''' <summary>
        ''' Enum members are serialized by member name. Assigning an integer that has no named
        ''' member makes XmlSerializer fail when the object is written.
        ''' </summary>
        Private clientTypeField As eClientType
        
        Private phoneNumberField As String
        
        '''<remarks/>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                ' Setters here only assign the field; no range check, change notification or link
                ' to other members runs.
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ParentId() As Integer
            Get
                Return Me.parentIdField
            End Get
            Set
                Me.parentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set
                Me.clientTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneNumber() As String
            Get
                Return Me.phoneNumberField
            End Get
            Set
                ' Like every String member here, PhoneNumber is left out of the XML when Nothing
                ' and written as an empty element when set to an empty string.
                Me.phoneNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class CLS_FoliosControlInfo
        
        ''' <summary>
        ''' id is the only lowercase property in this file, so its element is named id while the
        ''' other elements are PascalCase. Renaming it changes what the service receives.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' The license, product and order identifiers and both amounts are Single. Single holds
        ''' whole numbers exactly only up to 16,777,216; for example, assigning 16,777,217 stores
        ''' 16,777,216.
        ''' </summary>
        Private idLicenciaField As Single
        
        Private idProductoField As Single
        
        ''' <summary>
        ''' Cargo and Credito are separate amounts that each default to 0. Nothing here relates them
        ''' to each other or keeps them non-negative.
        ''' </summary>
        Private cargoField As Single
        
        Private creditoField As Single
        
        Private referenciaField As String
        
        Private origenField As String
        
        ''' <summary>
        ''' Referencia, Origen and UsrMovimiento are free text with no format enforced; Nothing
        ''' leaves them out of the XML.
        ''' </summary>
        Private usrMovimientoField As String
        
        Private orderIdField As Single
        
        Private descLicenciaField As String
        
        Private descProductoField As String
        
        '''<remarks/>
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdLicencia() As Single
            Get
                Return Me.idLicenciaField
            End Get
            Set
                Me.idLicenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdProducto() As Single
            Get
                Return Me.idProductoField
            End Get
            Set
                Me.idProductoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Cargo() As Single
            Get
                Return Me.cargoField
            End Get
            Set
                Me.cargoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Credito() As Single
            Get
                Return Me.creditoField
            End Get
            Set
                Me.creditoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Referencia() As String
            Get
                Return Me.referenciaField
            End Get
            Set
                Me.referenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Origen() As String
            Get
                Return Me.origenField
            End Get
            Set
                Me.origenField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UsrMovimiento() As String
            Get
                Return Me.usrMovimientoField
            End Get
            Set
                Me.usrMovimientoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderId() As Single
            Get
                Return Me.orderIdField
            End Get
            Set
                ' OrderId is set independently of id; nothing here ties the two identifiers
                ' together.
                Me.orderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DescLicencia() As String
            Get
                Return Me.descLicenciaField
            End Get
            Set
                Me.descLicenciaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DescProducto() As String
            Get
                Return Me.descProductoField
            End Get
            Set
                ' DescLicencia and DescProducto are text alongside IdLicencia and IdProducto, and
                ' nothing here keeps a description in step with its id.
                Me.descProductoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class CLS_LicenseInfo
        
        ''' <summary>
        ''' A license record. Partial lets other partial declarations add members to this class
        ''' without changing the XML members defined here, and SerializableAttribute also allows
        ''' runtime serialization of the fields.
        ''' </summary>
        Private idField As Integer
        
        Private serialKeyField As String
        
        Private clientIdField As Integer
        
        Private creationDateField As Date
        
        ''' <summary>
        ''' ExpirationDate, like CreationDate and VerificationDate, defaults to Date.MinValue and is
        ''' always sent. An unset expiration therefore reaches the service as 0001-01-01T00:00:00,
        ''' not as a missing element.
        ''' </summary>
        Private expirationDateField As Date
        
        Private maximumProjectsField As Integer
        
        ''' <summary>
        ''' MaximumProjects and MaximumUsers are plain Integers. Nothing here compares them with
        ''' actual counts or rejects 0 or negative values.
        ''' </summary>
        Private maximumUsersField As Integer
        
        ''' <summary>
        ''' Status and LicenseType are enum members and serialize by member name. As with any enum
        ''' here, a value with no named member makes XmlSerializer fail.
        ''' </summary>
        Private statusField As eStatus
        
        Private verificationDateField As Date
        
        Private licenseTypeField As eType
        
        Private licenseKeyField As String
        
        ''' <summary>
        ''' Boolean flags default to False and False is sent when they are unset. HasNeverBeenUsed
        ''' therefore reads as used unless it is explicitly set to True.
        ''' </summary>
        Private hasNeverBeenUsedField As Boolean
        
        Private securityCodeField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' SecretQuestion and SecretAnswer are ordinary String members; no member here transforms
        ''' or compares them.
        ''' </summary>
        Private secretQuestionField As String
        
        Private secretAnswerField As String
        
        ''' <summary>
        ''' IsLibrary and LibraryName are independent. Nothing requires a name when the flag is True
        ''' or clears it when the flag is False.
        ''' </summary>
        Private isLibraryField As Boolean
        
        Private libraryNameField As String
        
        Private commentField As String
        
        Private isMasterField As Boolean
        
        ''' <summary>
        ''' ClientType is stored on the license separately from CLS_ClientInfo.ClientType. The only
        ''' link between the two records is the integer ClientId, so the two values can disagree.
        ''' </summary>
        Private clientTypeField As eClientType
        
        '''<remarks/>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set
                Me.serialKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaximumProjects() As Integer
            Get
                Return Me.maximumProjectsField
            End Get
            Set
                Me.maximumProjectsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaximumUsers() As Integer
            Get
                Return Me.maximumUsersField
            End Get
            Set
                Me.maximumUsersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As eStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VerificationDate() As Date
            Get
                Return Me.verificationDateField
            End Get
            Set
                Me.verificationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseType() As eType
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set
                Me.licenseKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HasNeverBeenUsed() As Boolean
            Get
                Return Me.hasNeverBeenUsedField
            End Get
            Set
                Me.hasNeverBeenUsedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretQuestion() As String
            Get
                Return Me.secretQuestionField
            End Get
            Set
                Me.secretQuestionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SecretAnswer() As String
            Get
                Return Me.secretAnswerField
            End Get
            Set
                Me.secretAnswerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsLibrary() As Boolean
            Get
                Return Me.isLibraryField
            End Get
            Set
                Me.isLibraryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set
                Me.libraryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsMaster() As Boolean
            Get
                Return Me.isMasterField
            End Get
            Set
                Me.isMasterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientType() As eClientType
            Get
                Return Me.clientTypeField
            End Get
            Set
                ' Setting a property changes only this object; as with every setter here, nothing
                ' is sent until the object is serialized.
                Me.clientTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class CLS_ProjectInfo
        
        ''' <summary>
        ''' A project record. ClientId and LicenseId refer to a client and a license by integer Id
        ''' only, with no check that either exists. The Server, Database, User and Password strings
        ''' form three parallel groups, one each for the Password, Estuder and Ebook prefixes.
        ''' </summary>
        Private idField As Integer
        
        Private clientIdField As Integer
        
        Private passwordServerField As String
        
        Private estuderServerField As String
        
        Private ebookServerField As String
        
        Private passwordDatabaseField As String
        
        ''' <summary>
        ''' The element name is exactly EstuderDatabsase, taken from the property. Any rename
        ''' changes the XML and must match the element name the service uses.
        ''' </summary>
        Private estuderDatabsaseField As String
        
        Private ebookDatabaseField As String
        
        Private passwordUserField As String
        
        Private estuderUserField As String
        
        Private ebookUserField As String
        
        ''' <summary>
        ''' PasswordPassword is the Password-prefixed group's password member, following the same
        ''' prefix-plus-setting pattern as EstuderPassword and EbookPassword.
        ''' </summary>
        Private passwordPasswordField As String
        
        Private estuderPasswordField As String
        
        Private ebookPasswordField As String
        
        Private configurationNameField As String
        
        Private creationDateField As Date
        
        Private licenseIdField As Integer
        
        Private commentField As String
        
        Private projectCodeField As String
        
        ''' <summary>
        ''' LibraryCategory is a raw Integer, not an enum, so any value is accepted, including 0 and
        ''' negatives.
        ''' </summary>
        Private libraryCategoryField As Integer
        
        ''' <summary>
        ''' LibraryPrice is Decimal, unlike the Single amounts in CLS_FoliosControlInfo, so a value
        ''' such as 19.99 is held exactly. When unset it is sent as 0.
        ''' </summary>
        Private libraryPriceField As Decimal
        
        Private libraryNameField As String
        
        ''' <summary>
        ''' ProductVersion is free text; nothing here parses, orders or compares version values.
        ''' </summary>
        Private productVersionField As String
        
        ''' <summary>
        ''' LicenseObjectId is a String while LicenseId is an Integer. They are separate members,
        ''' and nothing keeps them consistent with each other.
        ''' </summary>
        Private licenseObjectIdField As String
        
        Private serialKeyField As String
        
        '''<remarks/>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordServer() As String
            Get
                Return Me.passwordServerField
            End Get
            Set
                Me.passwordServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstuderServer() As String
            Get
                Return Me.estuderServerField
            End Get
            Set
                Me.estuderServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookServer() As String
            Get
                Return Me.ebookServerField
            End Get
            Set
                Me.ebookServerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordDatabase() As String
            Get
                Return Me.passwordDatabaseField
            End Get
            Set
                Me.passwordDatabaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstuderDatabsase() As String
            Get
                Return Me.estuderDatabsaseField
            End Get
            Set
                Me.estuderDatabsaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookDatabase() As String
            Get
                Return Me.ebookDatabaseField
            End Get
            Set
                Me.ebookDatabaseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordUser() As String
            Get
                Return Me.passwordUserField
            End Get
            Set
                Me.passwordUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstuderUser() As String
            Get
                Return Me.estuderUserField
            End Get
            Set
                Me.estuderUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookUser() As String
            Get
                Return Me.ebookUserField
            End Get
            Set
                Me.ebookUserField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PasswordPassword() As String
            Get
                Return Me.passwordPasswordField
            End Get
            Set
                Me.passwordPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EstuderPassword() As String
            Get
                Return Me.estuderPasswordField
            End Get
            Set
                Me.estuderPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EbookPassword() As String
            Get
                Return Me.ebookPasswordField
            End Get
            Set
                Me.ebookPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConfigurationName() As String
            Get
                Return Me.configurationNameField
            End Get
            Set
                Me.configurationNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseId() As Integer
            Get
                Return Me.licenseIdField
            End Get
            Set
                Me.licenseIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProjectCode() As String
            Get
                Return Me.projectCodeField
            End Get
            Set
                Me.projectCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryCategory() As Integer
            Get
                Return Me.libraryCategoryField
            End Get
            Set
                Me.libraryCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryPrice() As Decimal
            Get
                Return Me.libraryPriceField
            End Get
            Set
                Me.libraryPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set
                Me.libraryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductVersion() As String
            Get
                Return Me.productVersionField
            End Get
            Set
                Me.productVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LicenseObjectId() As String
            Get
                Return Me.licenseObjectIdField
            End Get
            Set
                Me.licenseObjectIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set
                ' SerialKey also appears on CLS_LicenseInfo; the two are independent strings with
                ' no check that they match.
                Me.serialKeyField = value
            End Set
        End Property
    End Class
    
End Namespace

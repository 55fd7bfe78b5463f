' Holds the data records and the async-result type used to exchange information with a SOAP web
' service. Each record class keeps one private field per value behind a public read/write
' property, so XmlSerializer can create the object and fill it from the service's XML by matching
' element names to property names. No accessor validates, copies or defaults anything, so what the
' serializer or caller stores is exactly what is read back. CLS_SuperUserInfo nests an array of
' CLS_RelGroupUserInfo, so a user and their group memberships travel in one message. The outcome
' of an asynchronous DeleteProduct call reaches callers through DeleteProductCompletedEventArgs,
' whose Result rethrows any stored failure before it reads the returned Integer.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DbMinetraWS
    
    ''' <summary>
    ''' The XmlTypeAttribute fixes the XML namespace the serializer expects for this type, so its
    ''' elements must arrive in that namespace or they are not matched. No property carries its own
    ''' XML attribute, so each element takes its property's name. Renaming a property therefore
    ''' changes the wire format and breaks the exchange with the service. SerializableAttribute also
    ''' permits runtime serialization of the private fields, and DebuggerStepThrough makes the
    ''' debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_SuperUserInfo
        
        ''' <summary>
        ''' Value-type fields such as this Integer read as 0 when the XML omits their element,
        ''' because the serializer only assigns elements it finds. A caller therefore cannot tell
        ''' "sent as 0" from "not sent".
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' String fields stay Nothing rather than an empty string when their element is absent, so
        ''' callers should test for Nothing before calling string methods on them.
        ''' </summary>
        Private initialsField As String
        
        Private nameField As String
        
        Private loginField As String
        
        ''' <summary>
        ''' Held exactly as set or received; nothing in this class transforms the value.
        ''' </summary>
        Private passwordField As String
        
        Private positionIdField As Integer
        
        Private levelField As Integer
        
        ''' <summary>
        ''' InitialDay and FinalDay are Short, so the XML value must fit -32768..32767 or
        ''' deserialization fails. Nothing here checks that InitialDay is not after FinalDay.
        ''' </summary>
        Private initialDayField As Short
        
        Private finalDayField As Short
        
        ''' <summary>
        ''' Travels as an XML dateTime. If the element is missing the field keeps Date's default,
        ''' midnight on 1 January of year 1, so that value reads as "not set". InitialHour and
        ''' FinalHour keep the full Date, and no check here makes InitialHour come before FinalHour.
        ''' </summary>
        Private initialHourField As Date
        
        Private finalHourField As Date
        
        ''' <summary>
        ''' Days is free text; this class imposes no format on it and does not relate it to
        ''' InitialDay or FinalDay.
        ''' </summary>
        Private daysField As String
        
        Private emailField As String
        
        Private codeField As String
        
        ''' <summary>
        ''' ChiefId is a bare Integer; no reference to another CLS_SuperUserInfo is resolved here,
        ''' so 0 is indistinguishable from an absent value.
        ''' </summary>
        Private chiefIdField As Integer
        
        Private useMailField As Boolean
        
        ''' <summary>
        ''' The membership array stays Nothing until it is set or deserialized, so loops over
        ''' MemberOf must check for Nothing first. Each element is a CLS_RelGroupUserInfo whose
        ''' UserId is not forced to match this object's Id.
        ''' </summary>
        Private memberOfField() As CLS_RelGroupUserInfo
        
        Private telefonoField As String
        
        ''' <summary>
        ''' The public properties below only read and write their backing field. Their names define
        ''' the element names the serializer reads and writes.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Initials() As String
            Get
                Return Me.initialsField
            End Get
            Set
                Me.initialsField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Login() As String
            Get
                Return Me.loginField
            End Get
            Set
                Me.loginField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returned unchanged from the field; no hashing or masking happens in this accessor.
        ''' </summary>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property PositionId() As Integer
            Get
                Return Me.positionIdField
            End Get
            Set
                Me.positionIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Level is an unrestricted Integer; any range it must keep is not enforced here.
        ''' </summary>
        Public Property Level() As Integer
            Get
                Return Me.levelField
            End Get
            Set
                Me.levelField = value
            End Set
        End Property
        
        Public Property InitialDay() As Short
            Get
                Return Me.initialDayField
            End Get
            Set
                Me.initialDayField = value
            End Set
        End Property
        
        Public Property FinalDay() As Short
            Get
                Return Me.finalDayField
            End Get
            Set
                Me.finalDayField = value
            End Set
        End Property
        
        Public Property InitialHour() As Date
            Get
                Return Me.initialHourField
            End Get
            Set
                Me.initialHourField = value
            End Set
        End Property
        
        Public Property FinalHour() As Date
            Get
                Return Me.finalHourField
            End Get
            Set
                Me.finalHourField = value
            End Set
        End Property
        
        Public Property Days() As String
            Get
                Return Me.daysField
            End Get
            Set
                Me.daysField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property Code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        Public Property ChiefId() As Integer
            Get
                Return Me.chiefIdField
            End Get
            Set
                Me.chiefIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean fields read as False when the element is missing, the default for Boolean.
        ''' </summary>
        Public Property UseMail() As Boolean
            Get
                Return Me.useMailField
            End Get
            Set
                Me.useMailField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Get returns the stored array reference itself, not a copy, so changing an element
        ''' through the returned array changes this object. Set stores the caller's array the same
        ''' way, so later edits the caller makes to that array show up here too.
        ''' </summary>
        Public Property MemberOf() As CLS_RelGroupUserInfo()
            Get
                Return Me.memberOfField
            End Get
            Set
                Me.memberOfField = value
            End Set
        End Property
        
        Public Property Telefono() As String
            Get
                Return Me.telefonoField
            End Get
            Set
                Me.telefonoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One row linking a group to a user, carried inside CLS_SuperUserInfo.MemberOf. It uses the
    ''' same namespace rule as the other record classes, so its element names must match the
    ''' property names below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_RelGroupUserInfo
        
        ''' <summary>
        ''' Id is a Long while GroupId and UserId are Integer. The link key can therefore exceed
        ''' 2,147,483,647, but the group and user keys cannot.
        ''' </summary>
        Private idField As Long
        
        Private groupIdField As Integer
        
        Private userIdField As Integer
        
        ''' <summary>
        ''' When the element is missing, the Estados field holds that type's zero value, the default
        ''' for any enum.
        ''' </summary>
        Private estadoField As Estados
        
        ''' <summary>
        ''' CreateDate and CreateUser hold whatever the service sends. This class never fills them
        ''' in itself, so a newly built row carries the default Date and 0 until they are set.
        ''' </summary>
        Private createDateField As Date
        
        Private createUserField As Integer
        
        Public Property Id() As Long
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property GroupId() As Integer
            Get
                Return Me.groupIdField
            End Get
            Set
                Me.groupIdField = value
            End Set
        End Property
        
        Public Property UserId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property Estado() As Estados
            Get
                Return Me.estadoField
            End Get
            Set
                Me.estadoField = value
            End Set
        End Property
        
        Public Property CreateDate() As Date
            Get
                Return Me.createDateField
            End Get
            Set
                Me.createDateField = value
            End Set
        End Property
        
        Public Property CreateUser() As Integer
            Get
                Return Me.createUserField
            End Get
            Set
                Me.createUserField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Four strings that together describe a SQL Server login. Nothing here combines them into a
    ''' connection string or checks them, so any value, including Nothing, is held unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_SQLConnectionInfo
        
        Private serverField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' The password travels and is stored exactly as set. Serializing this object writes it
        ''' into the XML like the other fields.
        ''' </summary>
        Private passwordField As String
        
        Private databaseField As String
        
        Public Property Server() As String
            Get
                Return Me.serverField
            End Get
            Set
                Me.serverField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property Database() As String
            Get
                Return Me.databaseField
            End Get
            Set
                Me.databaseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A license record. Its limits (MaximumProjects, MaximumUsers), dates and status are plain
    ''' stored values, and nothing in the class compares ExpirationDate with the current date or
    ''' counts projects or users against the maximums.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_LicenseInfo
        
        Private idField As Integer
        
        Private serialKeyField As String
        
        Private clientIdField As Integer
        
        Private creationDateField As Date
        
        ''' <summary>
        ''' ExpirationDate, CreationDate and VerificationDate default to Date's minimum value if the
        ''' element is absent, so any date comparison made elsewhere sees a missing date as far in
        ''' the past.
        ''' </summary>
        Private expirationDateField As Date
        
        ''' <summary>
        ''' MaximumProjects and MaximumUsers read as 0 when not sent, which callers cannot tell
        ''' apart from a limit of zero.
        ''' </summary>
        Private maximumProjectsField As Integer
        
        Private maximumUsersField As Integer
        
        ''' <summary>
        ''' Both eStatus here and eType below fall back to their zero value when the XML omits them.
        ''' </summary>
        Private statusField As eStatus
        
        Private verificationDateField As Date
        
        Private licenseTypeField As eType
        
        Private licenseKeyField As String
        
        ''' <summary>
        ''' Initial, IsLibrary and IsMaster are independent Booleans; the class does not stop more
        ''' than one from being True.
        ''' </summary>
        Private initialField As Boolean
        
        Private securityCodeField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' SecretQuestion and SecretAnswer are stored and serialized as plain strings, like every
        ''' other field here.
        ''' </summary>
        Private secretQuestionField As String
        
        Private secretAnswerField As String
        
        Private isLibraryField As Boolean
        
        ''' <summary>
        ''' LibraryName is held whether or not IsLibrary is True; no rule ties the two together in
        ''' this class.
        ''' </summary>
        Private libraryNameField As String
        
        Private commentField As String
        
        Private isMasterField As Boolean
        
        ''' <summary>
        ''' Consecutivo is a plain Integer on both this class and CLS_ProjectInfo; the two values
        ''' are not linked here.
        ''' </summary>
        Private consecutivoField As Integer
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property SerialKey() As String
            Get
                Return Me.serialKeyField
            End Get
            Set
                Me.serialKeyField = value
            End Set
        End Property
        
        Public Property ClientId() As Integer
            Get
                Return Me.clientIdField
            End Get
            Set
                Me.clientIdField = value
            End Set
        End Property
        
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        Public Property MaximumProjects() As Integer
            Get
                Return Me.maximumProjectsField
            End Get
            Set
                Me.maximumProjectsField = value
            End Set
        End Property
        
        Public Property MaximumUsers() As Integer
            Get
                Return Me.maximumUsersField
            End Get
            Set
                Me.maximumUsersField = value
            End Set
        End Property
        
        Public Property Status() As eStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property VerificationDate() As Date
            Get
                Return Me.verificationDateField
            End Get
            Set
                Me.verificationDateField = value
            End Set
        End Property
        
        Public Property LicenseType() As eType
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        Public Property LicenseKey() As String
            Get
                Return Me.licenseKeyField
            End Get
            Set
                Me.licenseKeyField = value
            End Set
        End Property
        
        Public Property Initial() As Boolean
            Get
                Return Me.initialField
            End Get
            Set
                Me.initialField = value
            End Set
        End Property
        
        Public Property SecurityCode() As String
            Get
                Return Me.securityCodeField
            End Get
            Set
                Me.securityCodeField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        Public Property SecretQuestion() As String
            Get
                Return Me.secretQuestionField
            End Get
            Set
                Me.secretQuestionField = value
            End Set
        End Property
        
        Public Property SecretAnswer() As String
            Get
                Return Me.secretAnswerField
            End Get
            Set
                Me.secretAnswerField = value
            End Set
        End Property
        
        Public Property IsLibrary() As Boolean
            Get
                Return Me.isLibraryField
            End Get
            Set
                Me.isLibraryField = value
            End Set
        End Property
        
        Public Property LibraryName() As String
            Get
                Return Me.libraryNameField
            End Get
            Set
                Me.libraryNameField = value
            End Set
        End Property
        
        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
        
        Public Property IsMaster() As Boolean
            Get
                Return Me.isMasterField
            End Get
            Set
                Me.isMasterField = value
            End Set
        End Property
        
        Public Property Consecutivo() As Integer
            Get
                Return Me.consecutivoField
            End Get
            Set
                Me.consecutivoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A project record holding three separate connection descriptors, one per prefix (Ebook,
    ''' Estuder, Password). Each has its own server, user, password and database. Nothing links them
    ''' to CLS_SQLConnectionInfo, so code that wants that shape must copy the four values across
    ''' itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ProjectInfo
        
        Private idField As Integer
        
        Private creationDateField As Date
        
        Private projectNameField As String
        
        Private projectKeyField As String
        
        ''' <summary>
        ''' The Ebook group below: each of the four values must be set for that descriptor to be
        ''' complete, and an unset one stays Nothing.
        ''' </summary>
        Private ebookServerField As String
        
        Private ebookUserField As String
        
        Private ebookPasswordField As String
        
        Private ebookDataBaseField As String
        
        Private estuderServerField As String
        
        Private estuderUserField As String
        
        Private estuderPasswordField As String
        
        Private estuderDataBaseField As String
        
        ''' <summary>
        ''' The "Password" prefix names the third descriptor, so PasswordPassword is that
        ''' descriptor's password, not a nested field.
        ''' </summary>
        Private passwordServerField As String
        
        Private passwordUserField As String
        
        Private passwordPasswordField As String
        
        Private passwordDataBaseField As String
        
        ''' <summary>
        ''' LicenseObjectId and LicenseSerial are strings, while CLS_LicenseInfo.Id is an Integer.
        ''' Any match between a project and a license must convert between the two.
        ''' </summary>
        Private licenseObjectIdField As String
        
        Private licenseSerialField As String
        
        ''' <summary>
        ''' Exe_Version is free text; no version parsing or comparison happens here.
        ''' </summary>
        Private exe_VersionField As String
        
        Private consecutivoField As Integer
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property CreationDate() As Date
            Get
                Return Me.creationDateField
            End Get
            Set
                Me.creationDateField = value
            End Set
        End Property
        
        Public Property ProjectName() As String
            Get
                Return Me.projectNameField
            End Get
            Set
                Me.projectNameField = value
            End Set
        End Property
        
        Public Property ProjectKey() As String
            Get
                Return Me.projectKeyField
            End Get
            Set
                Me.projectKeyField = value
            End Set
        End Property
        
        Public Property EbookServer() As String
            Get
                Return Me.ebookServerField
            End Get
            Set
                Me.ebookServerField = value
            End Set
        End Property
        
        Public Property EbookUser() As String
            Get
                Return Me.ebookUserField
            End Get
            Set
                Me.ebookUserField = value
            End Set
        End Property
        
        Public Property EbookPassword() As String
            Get
                Return Me.ebookPasswordField
            End Get
            Set
                Me.ebookPasswordField = value
            End Set
        End Property
        
        Public Property EbookDataBase() As String
            Get
                Return Me.ebookDataBaseField
            End Get
            Set
                Me.ebookDataBaseField = value
            End Set
        End Property
        
        Public Property EstuderServer() As String
            Get
                Return Me.estuderServerField
            End Get
            Set
                Me.estuderServerField = value
            End Set
        End Property
        
        Public Property EstuderUser() As String
            Get
                Return Me.estuderUserField
            End Get
            Set
                Me.estuderUserField = value
            End Set
        End Property
        
        Public Property EstuderPassword() As String
            Get
                Return Me.estuderPasswordField
            End Get
            Set
                Me.estuderPasswordField = value
            End Set
        End Property
        
        Public Property EstuderDataBase() As String
            Get
                Return Me.estuderDataBaseField
            End Get
            Set
                Me.estuderDataBaseField = value
            End Set
        End Property
        
        Public Property PasswordServer() As String
            Get
                Return Me.passwordServerField
            End Get
            Set
                Me.passwordServerField = value
            End Set
        End Property
        
        Public Property PasswordUser() As String
            Get
                Return Me.passwordUserField
            End Get
            Set
                Me.passwordUserField = value
            End Set
        End Property
        
        Public Property PasswordPassword() As String
            Get
                Return Me.passwordPasswordField
            End Get
            Set
                Me.passwordPasswordField = value
            End Set
        End Property
        
        Public Property PasswordDataBase() As String
            Get
                Return Me.passwordDataBaseField
            End Get
            Set
                Me.passwordDataBaseField = value
            End Set
        End Property
        
        Public Property LicenseObjectId() As String
            Get
                Return Me.licenseObjectIdField
            End Get
            Set
                Me.licenseObjectIdField = value
            End Set
        End Property
        
        Public Property LicenseSerial() As String
            Get
                Return Me.licenseSerialField
            End Get
            Set
                Me.licenseSerialField = value
            End Set
        End Property
        
        Public Property Exe_Version() As String
            Get
                Return Me.exe_VersionField
            End Get
            Set
                Me.exe_VersionField = value
            End Set
        End Property
        
        Public Property Consecutivo() As Integer
            Get
                Return Me.consecutivoField
            End Get
            Set
                Me.consecutivoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A record describing an installable satellite product. URL, ExeFile and Icon are plain
    ''' strings, so nothing here checks that they form a valid address or path.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ProductoSatelliteInfo
        
        Private idField As Integer
        
        Private nameField As String
        
        Private versionField As String
        
        Private descriptionField As String
        
        Private uRLField As String
        
        Private exeFileField As String
        
        Private iconField As String
        
        ''' <summary>
        ''' ExpirationDate and InstallationDate default to Date's minimum value when absent. Nothing
        ''' here keeps InstallationDate before ExpirationDate.
        ''' </summary>
        Private expirationDateField As Date
        
        ''' <summary>
        ''' License is a string, unrelated by type to CLS_LicenseInfo; any link between the two is
        ''' made by the caller.
        ''' </summary>
        Private licenseField As String
        
        Private installationDateField As Date
        
        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        Public Property ExeFile() As String
            Get
                Return Me.exeFileField
            End Get
            Set
                Me.exeFileField = value
            End Set
        End Property
        
        Public Property Icon() As String
            Get
                Return Me.iconField
            End Get
            Set
                Me.iconField = value
            End Set
        End Property
        
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        Public Property License() As String
            Get
                Return Me.licenseField
            End Get
            Set
                Me.licenseField = value
            End Set
        End Property
        
        Public Property InstallationDate() As Date
            Get
                Return Me.installationDateField
            End Get
            Set
                Me.installationDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous DeleteProduct call to its completion handler. It
    ''' inherits AsyncCompletedEventArgs, which holds the error, the cancelled flag and the caller's
    ''' user state. This class adds the raw return values and one typed accessor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeleteProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Hiding the raw array from the debugger steers inspection through Result, which checks
        ''' for failure first.
        ''' </summary>
        <System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)>  _
        Private results() As Object
        
        ''' <summary>
        ''' Because the constructor is Friend, only code in the same assembly can create these
        ''' arguments. The results array is stored by reference, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor stores exception, cancelled and userState;
            ' RaiseExceptionIfNecessary reads them later, so they must be passed through
            ' unchanged.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result must be read only inside or after the completion handler. On a failed or
        ''' cancelled call it throws rather than returning a value.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                ' If the call was cancelled this throws InvalidOperationException. If an error was
                ' stored it throws a TargetInvocationException wrapping that error. Either way,
                ' execution never reaches the array read, which may be Nothing after a failure.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 holds the service method's Integer return value. For example, a results
                ' array of {1} makes Result return 1. CType goes through Visual Basic's conversion
                ' rules, so a boxed Integer unboxes directly. A Nothing array throws
                ' NullReferenceException and an empty one throws IndexOutOfRangeException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace

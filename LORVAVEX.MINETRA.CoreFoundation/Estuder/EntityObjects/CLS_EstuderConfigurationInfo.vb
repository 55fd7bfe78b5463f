' Holds the settings of one configuration record: client and company identity, an image and a logo
' as byte arrays, SMTP mail settings, backup notification and frequency, proxy settings, log
' retention limits and a few session values. Each property reads and writes one private field with
' no validation, conversion or cross-checks, so SmtpPort and ProxyPort, for example, accept any
' Integer including 0 or negatives. FieldName supplies the string key for stored values. Initial
' values vary by field: some strings start empty, others Nothing, and the two log limits start at
' -1.
Namespace Estuder.EntityObjects
    Public Class CLS_EstuderConfigurationInfo
        ''' <summary>
        ''' Compile-time constants for callers; like every Const, their text is copied into the
        ''' caller's compiled code, so an edit here needs those callers rebuilt.
        ''' </summary>
        Public Const DefaultImageName As String = "minetra.jpg"
        Public Const DefaultLogoName As String = "logoMinetra.png"

#Region " Declarations "

#End Region

#Region " Constructors "

        ''' <summary>
        ''' The constant names do not always match the property names, e.g. ImageBytes is the key
        ''' for Image, AdminEmail for AdministratorEmail and SmtpPassword (text "SmtpPass") for
        ''' SmtpPass.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "Id"
            Public Const ClientName As String = "Nombre"
            Public Const ClientAddress As String = "Direccion"
            Public Const CompanyName As String = "Empresa"
            Public Const ImageName As String = "NombreImg"
            Public Const ImageBytes As String = "Imagen"
            Public Const SmtpServer As String = "SmtpServer"
            Public Const SmtpPort As String = "SmtpPort"
            Public Const SmtpLogin As String = "SmtpLogin"
            Public Const SmtpPassword As String = "SmtpPass"
            Public Const SmtpSSL As String = "SmtpSSL"
            Public Const AdminEmail As String = "AdminEmail"
            Public Const BackupNotification As String = "RespAvisos"
            Public Const BackupDays As String = "RespDias"
            Public Const BackupDirectory As String = "RespDirect"
            Public Const BackupFrecuency As String = "BackupFrecuency"
            Public Const LogoFileName As String = "LogoFileName"
            Public Const LogoFileData As String = "LogoFileData"
            Public Const IsProxy As String = "IsProxy"
            Public Const ProxyServer As String = "ProxyServer"
            Public Const ProxyPort As String = "ProxyPort"
            Public Const ProxyDomain As String = "ProxyDomain"
            Public Const ProxyLogin As String = "ProxyLogin"
            Public Const ProxyPassword As String = "ProxyPass"
            Public Const IsTraining As String = "IsTraining"
            Public Const LastProductionProjectId As String = "LastProductionProjectId"
            Public Const OptionTypeId As String = "OptionTypeId"
            Public Const UserName As String = "UserName"
            Public Const CultureFormat As String = "CultureFormat"
            Public Const BitacoraDays As String = "BitacoraDays"
            Public Const BitacoraStorage As String = "BitacoraStorage"
        End Class

        ''' <summary>
        ''' Explicit numbers 0 to 2; because Nunca is 0, a new instance's BackupFrecuency reads
        ''' Nunca until assigned, and an Integer outside 0 to 2 can still be converted to this type
        ''' and will match no member.
        ''' </summary>
        Public Enum backupsFrecuency
            Nunca = 0
            Siempre = 1
            PorDia = 2
        End Enum

#End Region

#Region " Propiedades "

        Dim _configurationOptionTypeId As Integer
        Public Property OptionTypeId() As Integer
            Get
                Return _configurationOptionTypeId
            End Get
            Set(ByVal Value As Integer)
                _configurationOptionTypeId = Value
            End Set
        End Property

        ''' <summary>
        ''' Integer defaulting to 0 on a new instance.
        ''' </summary>
        Dim _configurationId As Integer
        Public Property Id() As Integer
            Get
                Return _configurationId
            End Get
            Set(ByVal Value As Integer)
                _configurationId = Value
            End Set
        End Property

        ''' <summary>
        ''' Fields initialized to String.Empty never start as Nothing, but the setter stores
        ''' whatever it is given, so Nothing can still be assigned later.
        ''' </summary>
        Dim _configurationClient As String = String.Empty
        Public Property ClientName() As String
            Get
                Return _configurationClient
            End Get
            Set(ByVal Value As String)
                _configurationClient = Value
            End Set
        End Property

        Dim _configurationClientAddress As String = String.Empty
        Public Property ClientAddress() As String
            Get
                Return _configurationClientAddress
            End Get
            Set(ByVal Value As String)
                _configurationClientAddress = Value
            End Set
        End Property

        Dim _configurationRazonSocial As String = String.Empty
        Public Property RazonSocial() As String
            Get
                Return _configurationRazonSocial
            End Get
            Set(ByVal Value As String)
                _configurationRazonSocial = Value
            End Set
        End Property

        ''' <summary>
        ''' The initial value comes from a call evaluated each time an instance is created, not from
        ''' the DefaultImageName constant above.
        ''' </summary>
        Dim _configurationImageName As String = n.a(625983003)
        Public Property ImageName() As String
            Get
                Return _configurationImageName
            End Get
            Set(ByVal Value As String)
                _configurationImageName = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored array itself, not a copy, so changing its elements alters
        ''' this instance's image; it is Nothing until assigned.
        ''' </summary>
        Dim _configurationImage As Byte()
        Public Property Image() As Byte()
            Get
                Return _configurationImage
            End Get
            Set(ByVal Value As Byte())
                _configurationImage = Value
            End Set
        End Property

        ''' <summary>
        ''' No initializer, so Nothing on a new instance, unlike SmtpLogin and SmtpPass which start
        ''' empty; check for Nothing before using string members.
        ''' </summary>
        Dim _configurationSmtpServer As String
        Public Property SmtpServer() As String
            Get
                Return _configurationSmtpServer
            End Get
            Set(ByVal Value As String)
                _configurationSmtpServer = Value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to 0, and nothing here keeps it within the range of valid port numbers.
        ''' </summary>
        Dim _configurationSmtpPort As Integer
        Public Property SmtpPort() As Integer
            Get
                Return _configurationSmtpPort
            End Get
            Set(ByVal Value As Integer)
                _configurationSmtpPort = Value
            End Set
        End Property

        Dim _configurationSmtpLogin As String = String.Empty
        Public Property SmtpLogin() As String
            Get
                Return _configurationSmtpLogin
            End Get
            Set(ByVal Value As String)
                _configurationSmtpLogin = Value
            End Set
        End Property

        ''' <summary>
        ''' Starts empty, like SmtpLogin, so an unset credential reads as empty text rather than
        ''' Nothing.
        ''' </summary>
        Dim _configurationSmtpPass As String = String.Empty
        Public Property SmtpPass() As String
            Get
                Return _configurationSmtpPass
            End Get
            Set(ByVal Value As String)
                _configurationSmtpPass = Value
            End Set
        End Property

        Dim _configurationSmtpSSL As Boolean
        Public Property SmtpSSL() As Boolean
            Get
                Return _configurationSmtpSSL
            End Get
            Set(ByVal Value As Boolean)
                _configurationSmtpSSL = Value
            End Set
        End Property


        Dim _configurationAdministratorEmail As String = String.Empty
        Public Property AdministratorEmail() As String
            Get
                Return _configurationAdministratorEmail
            End Get
            Set(ByVal Value As String)
                _configurationAdministratorEmail = Value
            End Set
        End Property

        ''' <summary>
        ''' The flag and BackupNotificationDays are independent values; setting the flag to False
        ''' leaves the day count as it was.
        ''' </summary>
        Dim _configurationBackupNotification As Boolean
        Public Property BackupNotification() As Boolean
            Get
                Return _configurationBackupNotification
            End Get
            Set(ByVal Value As Boolean)
                _configurationBackupNotification = Value
            End Set
        End Property

        ''' <summary>
        ''' Integer defaulting to 0; any number, including a negative one, is accepted.
        ''' </summary>
        Dim _configurationBackupNotificationDays As Integer
        Public Property BackupNotificationDays() As Integer
            Get
                Return _configurationBackupNotificationDays
            End Get
            Set(ByVal Value As Integer)
                _configurationBackupNotificationDays = Value
            End Set
        End Property

        Dim _configurationBackupDirectory As String = String.Empty
        Public Property BackupDirectory() As String
            Get
                Return _configurationBackupDirectory
            End Get
            Set(ByVal Value As String)
                _configurationBackupDirectory = Value
            End Set
        End Property

        ''' <summary>
        ''' A new instance reports Nunca, the member numbered 0.
        ''' </summary>
        Dim _configurationBackupFrecuency As backupsFrecuency
        Public Property BackupFrecuency() As backupsFrecuency
            Get
                Return _configurationBackupFrecuency
            End Get
            Set(ByVal Value As backupsFrecuency)
                _configurationBackupFrecuency = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing until assigned; kept as text, not parsed or checked against any culture here.
        ''' </summary>
        Dim _configurationCultureFormat As String
        Public Property CultureFormat() As String
            Get
                Return _configurationCultureFormat
            End Get
            Set(ByVal Value As String)
                _configurationCultureFormat = Value
            End Set
        End Property

        ''' <summary>
        ''' Like ImageName, its initial value comes from a call run at construction, not from the
        ''' DefaultLogoName constant.
        ''' </summary>
        Dim _configurationLogoFileName As String = n.a(625980174)
        Public Property LogoFileName() As String
            Get
                Return _configurationLogoFileName
            End Get
            Set(ByVal Value As String)
                _configurationLogoFileName = Value
            End Set
        End Property

        ''' <summary>
        ''' Same reference behavior as Image: the array is returned as stored and is Nothing until
        ''' assigned.
        ''' </summary>
        Dim _configurationLogoFileData As Byte()
        Public Property LogoFileData() As Byte()
            Get
                Return _configurationLogoFileData
            End Get
            Set(ByVal Value As Byte())
                _configurationLogoFileData = Value
            End Set
        End Property

        ''' <summary>
        ''' IsProxy and the proxy values that follow are independent, so setting IsProxy to False
        ''' leaves server, port, domain and credentials unchanged.
        ''' </summary>
        Dim _configurationIsProxy As Boolean
        Public Property IsProxy() As Boolean
            Get
                Return _configurationIsProxy
            End Get
            Set(ByVal Value As Boolean)
                _configurationIsProxy = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing on a new instance, as is ProxyDomain below, while ProxyLogin and ProxyPass start
        ''' empty.
        ''' </summary>
        Dim _configurationProxyServer As String
        Public Property ProxyServer() As String
            Get
                Return _configurationProxyServer
            End Get
            Set(ByVal Value As String)
                _configurationProxyServer = Value
            End Set
        End Property

        Dim _configurationProxyPort As Integer
        Public Property ProxyPort() As Integer
            Get
                Return _configurationProxyPort
            End Get
            Set(ByVal Value As Integer)
                _configurationProxyPort = Value
            End Set
        End Property

        Dim _configurationProxyDomain As String
        Public Property ProxyDomain() As String
            Get
                Return _configurationProxyDomain
            End Get
            Set(ByVal Value As String)
                _configurationProxyDomain = Value
            End Set
        End Property

        Dim _configurationProxyLogin As String = String.Empty
        Public Property ProxyLogin() As String
            Get
                Return _configurationProxyLogin
            End Get
            Set(ByVal Value As String)
                _configurationProxyLogin = Value
            End Set
        End Property

        Dim _configurationProxyPass As String = String.Empty
        Public Property ProxyPass() As String
            Get
                Return _configurationProxyPass
            End Get
            Set(ByVal Value As String)
                _configurationProxyPass = Value
            End Set
        End Property

        Dim _configurationIsTraining As Boolean
        Public Property IsTraining() As Boolean
            Get
                Return _configurationIsTraining
            End Get
            Set(ByVal Value As Boolean)
                _configurationIsTraining = Value
            End Set
        End Property

        ''' <summary>
        ''' Starts at -1 rather than Integer's default of 0, so a new instance can be told apart
        ''' from one explicitly set to 0.
        ''' </summary>
        Dim _configurationBitacoraDays As Integer = -1
        Public Property BitacoraDays As Integer
            Get
                Return _configurationBitacoraDays
            End Get
            Set(value As Integer)
                _configurationBitacoraDays = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same -1 starting value as BitacoraDays.
        ''' </summary>
        Dim _configurationBitacoraStorage As Integer = -1
        Public Property BitacoraStorage As Integer
            Get
                Return _configurationBitacoraStorage
            End Get
            Set(value As Integer)
                _configurationBitacoraStorage = value
            End Set
        End Property

        ''' <summary>
        ''' 0 on a new instance; any Integer is accepted.
        ''' </summary>
        Dim _LastProductionProjectId As Integer
        Public Property LastProductionProjectId() As Integer
            Get
                Return _LastProductionProjectId
            End Get
            Set(ByVal Value As Integer)
                _LastProductionProjectId = Value
            End Set
        End Property

        ''' <summary>
        ''' No initializer, so Nothing until assigned.
        ''' </summary>
        Dim _UserName As String
        Public Property UserName() As String
            Get
                Return _UserName
            End Get
            Set(ByVal Value As String)
                _UserName = Value
            End Set
        End Property

        Dim _Theme As String
        Public Property Theme() As String
            Get
                Return _Theme
            End Get
            Set(ByVal Value As String)
                _Theme = Value
            End Set
        End Property

#End Region

    End Class
End Namespace

' Describes one project as a set of settings: four groups of server, database, user and password
' strings, plus naming, license and library details. The nested FieldName class lists key
' constants for only some of these properties, and the match is not one for one. The Config keys
' have no Config properties, while the Estuder properties, ClientId and several others have no
' key. Nearly every string starts as String.Empty, so a new instance reads as non-null.
Namespace CHK_NET.EntityObjects
''' <summary>
''' Class that identify a project instance
''' </summary>
Public Class CLS_ProjectInfo

    ''' <summary>
    ''' Most keys are the upper-cased property name, but Id maps to CVE_ENC, CreationDate to
    ''' FHA_ALTA and Exe_Version to EXE_VERSION. Map through these constants rather than deriving
    ''' keys from property names.
    ''' </summary>
    Public Class FieldName

        Public Const Id As String = "CVE_ENC"

        Public Const CreationDate As String = "FHA_ALTA"

        Public Const ProjectId As String = "PROJECTID"

        Public Const ProjectKey As String = "PROJECTKEY"

        Public Const ProjectCode As String = "PROJECTCODE"

        Public Const ProjectName As String = "PROJECTNAME"

        Public Const EbookDatabase As String = "EBOOKDATABASE"

        Public Const EbookPassword As String = "EBOOKPASSWORD"

        Public Const EbookServer As String = "EBOOKSERVER"

        Public Const EbookUser As String = "EBOOKUSER"

        Public Const ConfigDatabase As String = "CONFIGDATABASE"

        Public Const ConfigPassword As String = "CONFIGPASSWORD"

        Public Const ConfigServer As String = "CONFIGSERVER"

        Public Const ConfigUser As String = "CONFIGUSER"

        Public Const PasswordDatabase As String = "PASSWORDDATABASE"

        Public Const PasswordPassword As String = "PASSWORDPASSWORD"

        Public Const PasswordServer As String = "PASSWORDSERVER"

        Public Const PasswordUser As String = "PASSWORDUSER"

        Public Const MinetraDatabase As String = "MINETRADATABASE"

        Public Const MinetraPassword As String = "MINETRAPASSWORD"

        Public Const MinetraServer As String = "MINETRASERVER"

        Public Const MinetraUser As String = "MINETRAUSER"

        Public Const LicenseObjectId As String = "LICENSEOBJECTID"

        Public Const LicenseSerial As String = "LICENSESERIAL"

        Public Const Consecutivo As String = "CONSECUTIVO"

        Public Const ExeVersion As String = "EXE_VERSION"

    End Class

    Public Property Id As Integer

    Public Property ClientId As Integer

    Public Property PasswordServer As String = String.Empty

    Public Property EstuderServer As String = String.Empty

    Public Property EbookServer As String = String.Empty

    Public Property PasswordDatabase As String = String.Empty

    Public Property EstuderDatabase As String = String.Empty

    Public Property EbookDatabase As String = String.Empty

    Public Property PasswordUser As String = String.Empty

    Public Property EstuderUser As String = String.Empty

    Public Property EbookUser As String = String.Empty

    Public Property PasswordPassword As String = String.Empty

    Public Property EstuderPassword As String = String.Empty

    Public Property EbookPassword As String = String.Empty

    Public Property ConfigurationName As String = String.Empty

    ''' <summary>
    ''' A project whose creation date was never set reads as 1 January 1900, not DateTime.MinValue,
    ''' so a test for an unset date has to compare against 1900-01-01.
    ''' </summary>
    Public Property CreationDate As DateTime = New DateTime(1900, 1, 1)

    Public Property ImageName As String = String.Empty

    Public Property IdSerial As Integer

    Public Property Comment As String = String.Empty

    Public Property ProjectKey As String = String.Empty

    ''' <summary>
    ''' LibraryCategory, IdSerial and Consecutivo default to 0 and LibraryPrice to 0D, so a stored
    ''' zero cannot be told apart from an unset value.
    ''' </summary>
    Public Property LibraryCategory As Integer

    Public Property LibraryPrice As Decimal

    Public Property LibraryName As String = String.Empty

    ''' <summary>
    ''' Unlike its neighbours, this string has no initializer and is Nothing on a new instance.
    ''' Check it before calling string members such as Length.
    ''' </summary>
    Public Property Exe_Version As String

    Public Property LicenseObjectId As String = String.Empty

    Public Property LicenseSerial As String = String.Empty

    Public Property ProjectName As String = String.Empty

    Public Property ProjectCode As String = String.Empty

    Public Property MinetraServer As String = String.Empty

    Public Property MinetraUser As String = String.Empty

    Public Property MinetraPassword As String = String.Empty

    Public Property MinetraDatabase As String = String.Empty

    Public Property Consecutivo As Integer

End Class
End Namespace

' Holds one license record as plain properties, with no behaviour of its own. A nested FieldName
' class pairs each property with a numbered key code such as FIELD01 for LicenseId, so code that
' maps values to keyed fields can use the named constant instead of the literal code.
Namespace CHK_NET.EntityObjects
''' <summary>
''' Class for license identify
''' </summary>
Public Class CLS_LocalLicenseInfo

    ''' <summary>
    ''' The codes carry no meaning of their own; which property a code belongs to is known only from
    ''' the constant's name.
    ''' </summary>
    Public Class FieldName

        Public Const LicenseId As String = "FIELD01"

        Public Const ClientId As String = "FIELD02"

        Public Const ClientType As String = "FIELD03"

        Public Const ProjectId As String = "FIELD04"

        Public Const ProjectName As String = "FIELD05"

        Public Const ExpirationDate As String = "FIELD06"

        Public Const MaxProjects As String = "FIELD07"

        Public Const MaxUsers As String = "FIELD08"

        Public Const LicenseStatus As String = "FIELD09"

        Public Const LastVerification As String = "FIELD10"

        Public Const LicenseType As String = "FIELD11"

        Public Const LicenseCode As String = "FIELD12"

        Public Const IsLibrary As String = "FIELD13"

        Public Const ProductVersion As String = "FIELD14"

        Public Const Enabled As String = "FIELD16"

    End Class

    Public Property LicenseId As Integer

    Public Property ClientId As Integer

    ''' <summary>
    ''' ClientType, LicenseStatus and LicenseType are typed by enums from other classes, so values
    ''' read under FIELD03, FIELD09 and FIELD11 must be converted to those enums before assignment.
    ''' </summary>
    Public Property ClientType As CLS_ClientInfo.eClientType

    Public Property ProjectId As Integer

    Public Property ProjectName As String

    ''' <summary>
    ''' ExpirationDate and LastVerification have no initializer, so an unfilled instance holds
    ''' DateTime.MinValue in both.
    ''' </summary>
    Public Property ExpirationDate As DateTime

    Public Property MaxProjects As Integer

    Public Property MaxUsers As Integer

    Public Property LicenseStatus As CLS_LicenseInfo.eStatus

    Public Property LastVerification As DateTime

    Public Property LicenseType As CLS_LicenseInfo.eType

    Public Property LicenseCode As String

    Public Property IsLibrary As Boolean

    Public Property ProductVersion As String

    Public Property Enabled As Boolean

End Class
End Namespace

' Plain data classes for bank, company and contact records, each of which pairs its properties
' with a nested FieldName class of string constants giving the stored field name for each
' property. Only CLS_CompaniaInfo has behaviour: its Rfc value is cleaned by ParseRfcString every
' time it is read.
Imports System.Xml.Serialization

Namespace eBook.EntityObjects.DefaultBooks
Public Class CLS_BankInfo

    Public Property Id As Integer
    Public Property Clave As String
    Public Property NombreCorto As String
    Public Property RazonSocial As String

    ''' <summary>
    ''' The Id constant maps to "NUM_DOC" rather than "Id", so code that reads or writes rows should
    ''' use these constants instead of the property names.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const Clave As String = "Clave"
        Public Const NombreCorto As String = "NombreCorto"
        Public Const RazonSocial As String = "RazonSocial"
    End Class

End Class

''' <summary>
''' Company record whose fiscal address is held in a nested CLS_DomicilioInfo rather than in flat
''' fields.
''' </summary>
Public Class CLS_CompaniaInfo
    Public Property Id As Integer = 0
    ''' <summary>
    ''' The setter stores the value exactly as given, and the getter cleans it on each read, so the
    ''' backing field keeps the original text. For example, setting " ABC-123·4 " reads back as
    ''' "ABC1234".
    ''' </summary>
    Public Property Rfc As String
        Get
            Return ParseRfcString(m_Rfc)
        End Get
        Set(ByVal value As String)
            m_Rfc = value
        End Set
    End Property

    Public Property NombreComercial As String = String.Empty
    Public Property RazonSocial As String = String.Empty
    ''' <summary>
    ''' Because this is created with the object, it is not Nothing unless a caller assigns Nothing.
    ''' </summary>
    Public Property DomicilioFical As New CLS_DomicilioInfo
    Public Property Telefono As String = String.Empty

    ''' <summary>
    ''' Null or empty input is returned unchanged. Any other input has its outer whitespace trimmed
    ''' and then every hyphen and middle dot removed, while inner spaces are kept.
    ''' </summary>
    Public Function ParseRfcString(ByVal Rfc As String) As String
        Dim result As String = Rfc
        If Not String.IsNullOrEmpty(Rfc) Then
            result = Rfc.Trim
            result = Replace(result, "-", String.Empty)
            result = Replace(result, "·", String.Empty)
        End If
        Return result
    End Function

    ''' <summary>
    ''' This starts as an empty string, so Rfc reads empty rather than Nothing until it is set.
    ''' Assigning Nothing makes the getter return Nothing.
    ''' </summary>
    Private m_Rfc As String = String.Empty
End Class

''' <summary>
''' Company record with the address, phones, web and mail as flat string fields, unlike
''' CLS_CompaniaInfo.
''' </summary>
Public Class CLS_CompanyInfo

    Public Property Id As Integer
    Public Property Calle As String
    Public Property Colonia As String
    Public Property CodigoPostal As String
    Public Property Fax As String
    Public Property Localidad As String
    Public Property Municipio As String
    Public Property NoExterior As String
    Public Property NoInterior As String
    Public Property NombreComercial As String
    Public Property RazonSocial As String
    Public Property Referencia As String
    Public Property RFC As String
    Public Property Estado As String
    Public Property Telefono1 As String
    Public Property Telefono2 As String
    Public Property Web As String
    Public Property Correo As String
    Public Property Pais As String

    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const Calle As String = "Calle"
        Public Const Colonia As String = "Colonia"
        Public Const CodigoPostal As String = "CodigoPostal"
        Public Const Fax As String = "Fax"
        Public Const Localidad As String = "Localidad"
        Public Const Municipio As String = "Municipio"
        Public Const NoExterior As String = "NoExterior"
        Public Const NoInterior As String = "NoInterior"
        Public Const NombreComercial As String = "NombreComercial"
        Public Const RazonSocial As String = "RazonSocial"
        Public Const Referencia As String = "Referencia"
        Public Const RFC As String = "RFC"
        Public Const Estado As String = "Estado"
        ''' <summary>
        ''' Telefono1 maps to the field "Telefono" and not "Telefono1", while Telefono2 keeps its
        ''' own name.
        ''' </summary>
        Public Const Telefono1 As String = "Telefono"
        Public Const Telefono2 As String = "Telefono2"
        Public Const Web As String = "Web"
        Public Const Correo As String = "Correo"
        Public Const Pais As String = "Pais"
    End Class

End Class

''' <summary>
''' Contact person linked to a client through ClientId. Most string properties start as empty
''' strings, but DirectoryCode, Empresa and Notas start as Nothing, so callers must allow for null
''' in those three.
''' </summary>
Public Class CLS_ContactUserInfo

    Public Property Id As Integer
    Public Property ClientId As Integer
    Public Property IsActive As Boolean
    Public Property IsWhoDecides As Boolean
    Public Property City As String = String.Empty
    Public Property District As String = String.Empty
    Public Property Email As String = String.Empty
    Public Property Extension As Integer
    Public Property Fax As String = String.Empty
    Public Property FaxExtension As String = String.Empty
    Public Property Name As String = String.Empty
    Public Property Password As String = String.Empty
    Public Property Position As String = String.Empty
    Public Property PostCode As String = String.Empty
    Public Property StateId As Integer
    Public Property Street As String = String.Empty
    Public Property Telephone As String = String.Empty
    Public Property Telephone2 As String = String.Empty
    Public Property UserName As String = String.Empty
    Public Property DirectoryCode As String
    Public Property Empresa As String
    Public Property Notas As String
    Public Property AdminUser As Integer
    Public Property ClaveCliente As String = String.Empty
    Public Property EnvioAutomatico As Boolean = False


    Public Class FieldName
        ''' <summary>
        ''' This constant is lowercase "num_doc", unlike "NUM_DOC" in the other FieldName classes,
        ''' which matters wherever field lookups are case-sensitive.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const ClientId As String = "ClientId"
        Public Const IsActive As String = "IsActive"
        Public Const IsWhoDecides As String = "IsWhoDecides"
        Public Const City As String = "City"
        Public Const District As String = "District"
        Public Const Email As String = "Email"
        Public Const Extension As String = "Extension"
        Public Const Fax As String = "Fax"
        Public Const FaxExtension As String = "FaxExtension"
        Public Const Name As String = "Name"
        Public Const Password As String = "Password"
        Public Const Position As String = "Position"
        Public Const PostCode As String = "PostCode"
        Public Const StateId As String = "StateId"
        Public Const Street As String = "Street"
        Public Const Telephone As String = "Telephone"
        Public Const Telephone2 As String = "Telephone2"
        Public Const UserName As String = "UserName"
        Public Const DirectoryCode As String = "DirectoryCode"
        Public Const Empresa As String = "Empresa"
        Public Const Notas As String = "Notas"
        Public Const AdminUser As String = "AdminUser"
        Public Const ClaveCliente As String = "ClaveCliente"
        Public Const EnvioAutomatico As String = "EnvioAutomatico"
    End Class
End Class


End Namespace

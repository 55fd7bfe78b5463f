' Holds the details of one satellite product, such as its version, executable, icon, license and
' two dates. The nested Fieldnames class supplies a column-name string for each of the ten
' properties.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ProductoSatelliteInfo
    Public Property Id As Integer
    Public Property Name As String
    Public Property Version As String
    Public Property Description As String
    Public Property URL As String
    Public Property ExeFile As String
    Public Property Icon As String
    ''' <summary>
    ''' Assigning Nothing to a DateTime gives DateTime.MinValue, so an unset date equals that value
    ''' rather than being null.
    ''' </summary>
    Public Property ExpirationDate As DateTime = Nothing
    Public Property License As String
    Public Property InstallationDate As DateTime = Nothing

#Region "CLASES FIELD NAME"
    Public Class Fieldnames
        Public Const Id As String = "NUM_DOC"
        Public Const Name As String = "Name"
        Public Const Version As String = "Version"
        Public Const Description As String = "Description"
        Public Const URL As String = "URL"
        Public Const ExeFile As String = "ExeFile"
        Public Const Icon As String = "Icon"
        Public Const ExpirationDate As String = "ExpirationDate"
        Public Const InstallationDate As String = "InstallationDate"
        ''' <summary>
        ''' License is stored under "ProductLicense"; this constant and Id are the only ones whose
        ''' text differs from their property names.
        ''' </summary>
        Public Const License As String = "ProductLicense"
    End Class
#End Region

End Class
End Namespace

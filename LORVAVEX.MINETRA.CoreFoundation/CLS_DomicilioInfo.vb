''' <summary>
''' Holds the parts of one postal address as strings, each initialised to an empty string rather
''' than Nothing, so reading or concatenating a part needs no null check until a caller assigns
''' Nothing.
''' </summary>
Public Class CLS_DomicilioInfo

    Public Property Calle As String = String.Empty
    Public Property noExterior As String = String.Empty
    Public Property noInterior As String = String.Empty
    Public Property Colonia As String = String.Empty
    Public Property Localidad As String = String.Empty
    Public Property Referencia As String = String.Empty
    Public Property Municipio As String = String.Empty
    Public Property Estado As String = String.Empty
    Public Property Pais As String = String.Empty
    Public Property CodigoPostal As String = String.Empty

End Class

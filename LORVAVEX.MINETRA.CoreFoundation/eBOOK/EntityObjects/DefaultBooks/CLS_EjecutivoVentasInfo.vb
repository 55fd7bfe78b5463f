' Holds one record as plain auto-properties, with a nested class of string constants giving column
' names for reading or writing that record. Each constant's value matches its property name, so a
' column lookup and a property use the same word.
Namespace eBOOK.EntityObjects.DefaultBooks
Public Class CLS_EjecutivoVentasInfo
#Region "Consultas de Base de Datos"
    ''' <summary>
    ''' Has one constant per property with the same name and value, so adding a property here also
    ''' needs a matching constant.
    ''' </summary>
    Public Class DataBaseFieldname
        Public Const EjecutivoVentas As String = "EjecutivoVentas"
        Public Const eMail As String = "eMail"
        Public Const ParticipaEnLand As String = "ParticipaEnLand"
        Public Const Lider As String = "Lider"
        Public Const cveEjecutivo As String = "cveEjecutivo"
        Public Const Equipo As String = "Equipo"
        Public Const UltimoCorreoLan As String = "UltimoCorreoLan"
    End Class
#End Region
#Region "prop"
    Public Property EjecutivoVentas As String
    Public Property eMail As String
    Public Property ParticipaEnLand As String
    Public Property Lider As String
    Public Property cveEjecutivo As String
    Public Property Equipo As String
    ''' <summary>
    ''' This is the only non-String property, so it reads as 0 on a new instance while the others
    ''' read as Nothing.
    ''' </summary>
    Public Property UltimoCorreoLan As Integer
#End Region
End Class

End Namespace

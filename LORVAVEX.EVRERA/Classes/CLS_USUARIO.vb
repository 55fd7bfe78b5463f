Namespace Classes
''' <summary>
''' The signed-in user held in GLOBAL.gUsuario.
''' </summary>
Public Class CLS_USUARIO
    Public Property Login As String
    Public Property Iniciales As String
    Public Property PositionCode As String
    Public Property GroupCode As String
End Class
End Namespace

' Event argument type that carries one text message to handlers.
Namespace EventArguments

    Public Class CLS_MessageEventArgs
        Inherits EventArgs

#Region "Variables"

#End Region

#Region "Propiedades"
        Public Property Message As String
#End Region

#Region "Constructor"
        ''' <summary>
        ''' Message also stays settable after construction.
        ''' </summary>
        Public Sub New(Message As String)
            Me.Message = Message
        End Sub

#End Region

#Region "Métodos"

#End Region

#Region "Eventos"

#End Region
    End Class

End Namespace

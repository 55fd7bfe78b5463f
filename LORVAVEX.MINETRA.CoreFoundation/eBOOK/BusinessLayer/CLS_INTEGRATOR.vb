' Wraps the data-layer class of the same name, passing the connection string and the lookup and
' save calls straight through to one private instance. Save touches no data and only reports
' progress codes through the callback.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.BackgroundTask

Namespace eBOOK.BusinessLayer
Public Class CLS_INTEGRATOR

#Region "VARIABLES"
    ''' <summary>
    ''' The connection string lives on this instance, so every delegated call uses whatever value
    ''' was set last.
    ''' </summary>
    Private _Data As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_INTEGRATOR
#End Region

#Region "PROPIEDADES"

#End Region

Public Property ConnectionString() As String
        Get
            ConnectionString = _Data.ConnectionString
        End Get
        Set(ByVal value As String)
            _Data.ConnectionString = value
        End Set
    End Property

#Region "METODOS"
    Public Sub Save(ByVal Callback As CLS_BackgroundCallBack)

        Try

            ' Success sends step "003" and then "009".
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "003"})

            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "009"})

        Catch ex As Exception
            ' Any exception sends "999" with the message text in place of the remaining success
            ' steps.
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "999", .MssgError = String.Format("Se ha presentado un error al proceso de Sincronizacion. Error = {0}", ex.Message)})
        Finally
            ' "XXX" is sent after both the success and the error path, marking the end for the
            ' listener.
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "XXX"})
        End Try

    End Sub


    Public Function GetDocumentId(ByVal BookName As String, ByVal Filter As String) As Integer
        Return _Data.GetDocumentId(BookName, Filter)
    End Function

    Public Sub SaveRelationalFieldValue(ByVal BookName As String, ByVal dt As DataTable)
        _Data.SaveRelationalFieldValue(BookName, dt)
    End Sub

#End Region

End Class
End Namespace

Namespace CHK_NET.BusinessLayer
    ''' <summary>
    ''' The licence server, reached through the SOAP client MinetraLicenseService.Service. An
    ''' unreachable server arrives as an exception.
    ''' </summary>
    Public Class CLS_LicenseServiceProxy

        Private ReadOnly _Client As New MinetraLicenseService.Service()

        ''' <summary>
        ''' True when the licence server answers that it is running.
        ''' </summary>
        Public Function LicenseServiceActive() As Boolean
            Return _Client.LicenseServiceActive()
        End Function

        ''' <summary>
        ''' Reports the version installed for the project; True when the server records it.
        ''' </summary>
        Public Function UpdateProjectVersion(ProjectCode As String, Version As String) As Boolean
            Return _Client.UpdateProjectVersion(ProjectCode, Version)
        End Function

    End Class
End Namespace

' Stand-in for the licence server (ASMX web service, SOAP 1.1 document/literal, namespace http://tempuri.org/)
' that CoreFoundation's MinetraLicenseService.Service client calls through CLS_LicenseServiceProxy, hosted as WCF
' (BasicHttpBinding, XmlSerializerFormat, Action http://tempuri.org/<Op>). It ALWAYS REFUSES: every operation
' answers False, so no licence, version or activation answer is ever granted; it reads no setting and no date,
' and nothing changes that.

<ServiceContract([Namespace]:="http://tempuri.org/"), XmlSerializerFormat>
Public Interface ILicenseService

    <OperationContract(Action:="http://tempuri.org/LicenseServiceActive")>
    Function LicenseServiceActive() As Boolean

    <OperationContract(Action:="http://tempuri.org/UpdateProjectVersion")>
    Function UpdateProjectVersion(ByVal ProjectCode As String, ByVal Version As String) As Boolean

End Interface

Public Class LicenseService
    Implements ILicenseService

    Public Shared Function Start(ByVal port As Integer) As ServiceHost
        Dim host As New ServiceHost(GetType(LicenseService))
        ' Exact: without it Mono's listener binds every address (0.0.0.0), not only 127.0.0.1.
        host.AddServiceEndpoint(GetType(ILicenseService), New BasicHttpBinding() With {.HostNameComparisonMode = HostNameComparisonMode.Exact}, "http://127.0.0.1:" & port & "/MinetraLicenseService/Service.asmx")
        host.Open()
        Return host
    End Function

    Public Function LicenseServiceActive() As Boolean Implements ILicenseService.LicenseServiceActive
        Return False
    End Function

    Public Function UpdateProjectVersion(ByVal ProjectCode As String, ByVal Version As String) As Boolean Implements ILicenseService.UpdateProjectVersion
        Return False
    End Function

End Class

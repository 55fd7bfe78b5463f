Namespace MinetraLicenseService

    ''' <summary>
    ''' SOAP client of the licence server (SOAP 1.1, document/literal, namespace http://tempuri.org/),
    ''' with the operations CLS_LicenseServiceProxy calls. Its URL is the MinetraLicenseService_Service
    ''' setting, read when it is created.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            ' The URL is read once, when the object is built. Later changes to the setting do not
            ' affect an existing instance, though Url can still be reassigned.
            Me.Url = My.MySettings.Default.MinetraLicenseService_Service
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LicenseServiceActive", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/",
            Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function LicenseServiceActive() As Boolean
            ' Invoke finds the SOAP attribute by the method name it is given, so that name must
            ' match this method. It returns the results as an object array whose element 0 is the
            ' return value, cast here to Boolean.
            Return CType(Me.Invoke("LicenseServiceActive", New Object() {})(0), Boolean)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProjectVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/",
            Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
        Public Function UpdateProjectVersion(ProjectCode As String, Version As String) As Boolean
            ' Arguments are sent in this array's order, wrapped in an element named after the
            ' operation. A server-side error comes back as a SoapException rather than False.
            Return CType(Me.Invoke("UpdateProjectVersion", New Object() {ProjectCode, Version})(0), Boolean)
        End Function

    End Class
End Namespace

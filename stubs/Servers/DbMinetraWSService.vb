' Stand-in for the DbMinetraWS registry web service (ASMX, SOAP 1.1, namespace http://tempuri.org/), the server
' that CoreFoundation's DbMinetraWS.Service proxy calls. A WCF host whose contract carries the ASMX actions, so the
' proxy talks to it unchanged. It keeps, per licence, what it is sent (database connection, root user, projects
' keyed by their LicenseSerial, products by project and name) and answers from that. SaveLicence always refuses.
' The AuthHeader the proxy sends carries no mustUnderstand, so WCF passes over it.
Imports LORVAVEX.MINETRA.CoreFoundation.DbMinetraWS

' Mono's WCF reads XmlSerializerFormat only on the operations, not on the contract.
<ServiceContract([Namespace]:="http://tempuri.org/", Name:="ServiceSoap")>
Public Interface IDbMinetraWS
    <OperationContract(Action:="http://tempuri.org/HelloWorld"), XmlSerializerFormat> Function HelloWorld() As String
    <OperationContract(Action:="http://tempuri.org/SaveLicence"), XmlSerializerFormat> Function SaveLicence(ByVal LicenseInfo As CLS_LicenseInfo) As Integer
    <OperationContract(Action:="http://tempuri.org/SaveDbMinetraConnection"), XmlSerializerFormat> Function SaveDbMinetraConnection(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo) As Integer
    <OperationContract(Action:="http://tempuri.org/GetDbMinetraConnection"), XmlSerializerFormat> Function GetDbMinetraConnection(ByVal License As String) As CLS_SQLConnectionInfo
    <OperationContract(Action:="http://tempuri.org/SaveRootUser"), XmlSerializerFormat> Function SaveRootUser(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo) As Integer
    <OperationContract(Action:="http://tempuri.org/GetRootUser"), XmlSerializerFormat> Function GetRootUser(ByVal License As String) As CLS_SuperUserInfo
    <OperationContract(Action:="http://tempuri.org/SaveProject"), XmlSerializerFormat> Function SaveProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
    <OperationContract(Action:="http://tempuri.org/GetProject"), XmlSerializerFormat> Function GetProject(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProjectInfo
    <OperationContract(Action:="http://tempuri.org/GetProjects"), XmlSerializerFormat> Function GetProjects(ByVal License As String) As CLS_ProjectInfo()
    <OperationContract(Action:="http://tempuri.org/SaveProduct"), XmlSerializerFormat> Function SaveProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer
    <OperationContract(Action:="http://tempuri.org/GetProduct"), XmlSerializerFormat> Function GetProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As CLS_ProductoSatelliteInfo
    <OperationContract(Action:="http://tempuri.org/GetProducts"), XmlSerializerFormat> Function GetProducts(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProductoSatelliteInfo()
    <OperationContract(Action:="http://tempuri.org/DeleteProduct"), XmlSerializerFormat> Function DeleteProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As Integer
End Interface

''' <summary>
''' Single is needed because Start hands ServiceHost a ready-made instance, and WCF refuses such an
''' instance under any other mode; that one object holds all saved data across calls until the host
''' closes.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class DbMinetraWSService
    Implements IDbMinetraWS

    Private ReadOnly connections As New Dictionary(Of String, CLS_SQLConnectionInfo)
    Private ReadOnly rootUsers As New Dictionary(Of String, CLS_SuperUserInfo)
    Private ReadOnly projects As New List(Of CLS_ProjectInfo)
    Private ReadOnly products As New List(Of Tuple(Of String, Integer, CLS_ProductoSatelliteInfo))
    Private lastProjectId As Integer

    Public Shared Function Start(ByVal port As Integer) As ServiceHost
        Dim host As New ServiceHost(New DbMinetraWSService())
        ' Exact: without it Mono's listener binds every address (0.0.0.0), not only 127.0.0.1.
        host.AddServiceEndpoint(GetType(IDbMinetraWS), New BasicHttpBinding() With {.HostNameComparisonMode = HostNameComparisonMode.Exact}, "http://127.0.0.1:" & port & "/DbMinetraWS/Service.asmx")
        host.Open()
        Return host
    End Function

    Public Function HelloWorld() As String Implements IDbMinetraWS.HelloWorld
        Return "Hello World"
    End Function

    Public Function SaveLicence(ByVal LicenseInfo As CLS_LicenseInfo) As Integer Implements IDbMinetraWS.SaveLicence
        Throw New FaultException("Licences are not registered by the stand-in.")
    End Function

    Public Function SaveDbMinetraConnection(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo) As Integer Implements IDbMinetraWS.SaveDbMinetraConnection
        connections(License) = ConnectionInfo
        Return 1
    End Function

    Public Function GetDbMinetraConnection(ByVal License As String) As CLS_SQLConnectionInfo Implements IDbMinetraWS.GetDbMinetraConnection
        Return If(connections.ContainsKey(License), connections(License), Nothing)
    End Function

    Public Function SaveRootUser(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo) As Integer Implements IDbMinetraWS.SaveRootUser
        rootUsers(License) = SuperUserInfo
        Return 1
    End Function

    Public Function GetRootUser(ByVal License As String) As CLS_SuperUserInfo Implements IDbMinetraWS.GetRootUser
        Return If(rootUsers.ContainsKey(License), rootUsers(License), Nothing)
    End Function

    ' A project not yet kept gets a new id; one already kept (same id) is replaced.
    Public Function SaveProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer Implements IDbMinetraWS.SaveProject
        ' RemoveAll answers how many it removed. 0 means no kept project had both this Id and
        ' LicenseSerial, so the caller's Id is overwritten with the next counter value: the first
        ' save gets 1, whatever Id it carried.
        If projects.RemoveAll(Function(p) p.Id = ProjectInfo.Id AndAlso p.LicenseSerial = ProjectInfo.LicenseSerial) = 0 Then
            lastProjectId += 1
            ProjectInfo.Id = lastProjectId
        End If
        projects.Add(ProjectInfo)
        Return ProjectInfo.Id
    End Function

    Public Function GetProject(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProjectInfo Implements IDbMinetraWS.GetProject
        Return projects.FirstOrDefault(Function(p) p.LicenseSerial = License AndAlso p.Id = ProjectId)
    End Function

    Public Function GetProjects(ByVal License As String) As CLS_ProjectInfo() Implements IDbMinetraWS.GetProjects
        Return projects.Where(Function(p) p.LicenseSerial = License).ToArray()
    End Function

    Private Function ProductsOf(ByVal License As String, ByVal ProjectId As Integer) As IEnumerable(Of CLS_ProductoSatelliteInfo)
        Return products.Where(Function(t) t.Item1 = License AndAlso t.Item2 = ProjectId).Select(Function(t) t.Item3)
    End Function

    ' A product is kept under its project and name; saving the same name again replaces it.
    Public Function SaveProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer Implements IDbMinetraWS.SaveProduct
        ' The delete runs first so that at most one entry exists per licence, project and name.
        ' That keeps GetProduct's FirstOrDefault unambiguous and DeleteProduct's answer at 0 or 1.
        DeleteProduct(License, ProjectId, SateliteInfo.Name)
        products.Add(Tuple.Create(License, ProjectId, SateliteInfo))
        Return 1
    End Function

    Public Function GetProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As CLS_ProductoSatelliteInfo Implements IDbMinetraWS.GetProduct
        Return ProductsOf(License, ProjectId).FirstOrDefault(Function(p) p.Name = ProductName)
    End Function

    Public Function GetProducts(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProductoSatelliteInfo() Implements IDbMinetraWS.GetProducts
        Return ProductsOf(License, ProjectId).ToArray()
    End Function

    ' Answers how many products were removed (0 or 1).
    Public Function DeleteProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As Integer Implements IDbMinetraWS.DeleteProduct
        Return products.RemoveAll(Function(t) t.Item1 = License AndAlso t.Item2 = ProjectId AndAlso t.Item3.Name = ProductName)
    End Function

End Class

' A SOAP client proxy for a remote web service that stores and reads licence, database connection,
' root user, project and product records. Each operation has three entry points: a blocking method
' that calls Invoke and casts the first result, and two Async overloads that call InvokeAsync with
' a per-operation callback, which the base class later runs to re-raise the outcome through that
' operation's public Completed event. Every operation carries the AuthHeaderValue object as a SOAP
' header, so callers set it before calling. The constructor reads the endpoint from application
' settings. The shadowed Url and UseDefaultCredentials properties work together to decide when
' Windows credentials are sent automatically to a localhost endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DbMinetraWS
    
    ''' <summary>
    ''' The binding name ties these methods to the ServiceSoap port of the service description.
    ''' DebuggerStepThrough makes the debugger step over the members of this class instead of into
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the SOAP header object. Each web method's SoapHeaderAttribute refers
        ''' to the AuthHeaderValue property by name, so whatever is stored here at call time is
        ''' serialized into the request header.
        ''' </summary>
        Private AuthHeaderValueField As AuthHeader
        
        ''' <summary>
        ''' Each of these callback fields starts as Nothing. It is filled on the first Async call
        ''' for its operation and then reused, so one delegate instance serves every later
        ''' asynchronous call of that operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveLicenceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveRootUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRootUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteProductOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor turned UseDefaultCredentials on by itself for a
        ''' localhost endpoint. It becomes true once a caller sets UseDefaultCredentials, or when
        ''' the starting endpoint is not local. The Url setter reads it to decide whether it may
        ''' undo the automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the application's settings, so the target server can change
            ' through configuration alone. The setting is assigned through the shadowed Url
            ' property, and that setter checks the current base Url before replacing it.
            Me.Url = My.MySettings.Default.PrivoRia_v5_1_0_35_DbMinetraWS_Service
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With the flag true, a later Url change never alters the credential setting the
                ' base class already holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The name of this property is the string passed to every SoapHeaderAttribute in this
        ''' class. Renaming it without changing those strings would break the header binding.
        ''' </summary>
        Public Property AuthHeaderValue() As AuthHeader
            Get
                Return Me.AuthHeaderValueField
            End Get
            Set
                Me.AuthHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because this is Shadows rather than Overrides, the extra credential logic runs only when
        ''' the object is accessed through a Service-typed reference. Code holding a base-class
        ''' reference sets the base Url directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the explicit flag stays false. A
                    ' later move back to a remote URL can therefore still be recognized as
                    ' automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through this class counts as the
        ''' caller's explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once this is true, the Url setter never turns credentials off again for the
                ' lifetime of this object.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised from that operation's private callback after InvokeAsync
        ''' finishes. The base class runs the callback through the asynchronous operation it
        ''' created, so handlers run on the synchronization context captured when the Async method
        ''' was called, for example a UI thread.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event SaveLicenceCompleted As SaveLicenceCompletedEventHandler
        
        Public Event SaveDbMinetraConnectionCompleted As SaveDbMinetraConnectionCompletedEventHandler
        
        Public Event GetDbMinetraConnectionCompleted As GetDbMinetraConnectionCompletedEventHandler
        
        Public Event SaveRootUserCompleted As SaveRootUserCompletedEventHandler
        
        Public Event GetRootUserCompleted As GetRootUserCompletedEventHandler
        
        Public Event SaveProjectCompleted As SaveProjectCompletedEventHandler
        
        Public Event GetProjectCompleted As GetProjectCompletedEventHandler
        
        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler
        
        Public Event SaveProductCompleted As SaveProductCompletedEventHandler
        
        Public Event GetProductCompleted As GetProductCompletedEventHandler
        
        Public Event GetProductsCompleted As GetProductsCompletedEventHandler
        
        Public Event DeleteProductCompleted As DeleteProductCompletedEventHandler
        
        ''' <summary>
        ''' The header attribute attaches AuthHeaderValue to this call. The document attribute sets
        ''' the SOAP action and uses wrapped literal style, so the method name and its parameter
        ''' names become XML element names in the request and response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' An empty argument array is passed because the operation takes no parameters. Invoke
            ' blocks until the response arrives, and a server fault surfaces as a SoapException
            ' from this call rather than as a result value.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The first element of the results array holds the operation's return value. A missing
            ' value gives Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so only one such call without a state object can be pending
        ''' at a time. The base class needs a distinct state object for each concurrent asynchronous
        ''' call.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback delegate is created once, on first use, and then kept in the field for
            ' later calls.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' userState comes back in the Completed event args and is the key that CancelAsync
            ' uses. Reusing a userState that is still pending makes the base class throw instead
            ' of starting a second call.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The arg value is the InvokeCompletedEventArgs built by the base class. If nobody has
        ''' subscribed to the event, the outcome is dropped, including any error, because no other
        ''' path reports it.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array, error, cancelled flag and userState are passed straight
                ' through. Results is not cast here, so typed access to the return value is left
                ' to the event-args class.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveLicence", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveLicence(ByVal LicenseInfo As CLS_LicenseInfo) As Integer
            ' The argument array must list parameters in the same order as this method's
            ' signature. Invoke maps them to the wrapped request elements by position against
            ' these method parameters.
            Dim results() As Object = Me.Invoke("SaveLicence", New Object() {LicenseInfo})
            ' The integer comes straight from the service response, and nothing here interprets
            ' it.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveLicenceAsync(ByVal LicenseInfo As CLS_LicenseInfo)
            Me.SaveLicenceAsync(LicenseInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveLicenceAsync(ByVal LicenseInfo As CLS_LicenseInfo, ByVal userState As Object)
            If (Me.SaveLicenceOperationCompleted Is Nothing) Then
                Me.SaveLicenceOperationCompleted = AddressOf Me.OnSaveLicenceOperationCompleted
            End If
            Me.InvokeAsync("SaveLicence", New Object() {LicenseInfo}, Me.SaveLicenceOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveLicenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveLicenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveLicenceCompleted(Me, New SaveLicenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDbMinetraConnection(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo) As Integer
            ' The three values are serialized in signature order as elements named License,
            ' LicenseId and ConnectionInfo. Renaming a parameter of this method would change the
            ' element name sent to the server.
            Dim results() As Object = Me.Invoke("SaveDbMinetraConnection", New Object() {License, LicenseId, ConnectionInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveDbMinetraConnectionAsync(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo)
            Me.SaveDbMinetraConnectionAsync(License, LicenseId, ConnectionInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveDbMinetraConnectionAsync(ByVal License As String, ByVal LicenseId As Integer, ByVal ConnectionInfo As CLS_SQLConnectionInfo, ByVal userState As Object)
            If (Me.SaveDbMinetraConnectionOperationCompleted Is Nothing) Then
                Me.SaveDbMinetraConnectionOperationCompleted = AddressOf Me.OnSaveDbMinetraConnectionOperationCompleted
            End If
            Me.InvokeAsync("SaveDbMinetraConnection", New Object() {License, LicenseId, ConnectionInfo}, Me.SaveDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveDbMinetraConnectionCompleted(Me, New SaveDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDbMinetraConnection(ByVal License As String) As CLS_SQLConnectionInfo
            ' The result is a CLS_SQLConnectionInfo built by XML deserialization of the response
            ' body.
            Dim results() As Object = Me.Invoke("GetDbMinetraConnection", New Object() {License})
            ' If the response carries no element, results(0) is Nothing and the cast returns
            ' Nothing rather than failing, so callers must handle Nothing.
            Return CType(results(0),CLS_SQLConnectionInfo)
        End Function
        
        Public Overloads Sub GetDbMinetraConnectionAsync(ByVal License As String)
            Me.GetDbMinetraConnectionAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetDbMinetraConnectionAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetDbMinetraConnectionOperationCompleted Is Nothing) Then
                Me.GetDbMinetraConnectionOperationCompleted = AddressOf Me.OnGetDbMinetraConnectionOperationCompleted
            End If
            Me.InvokeAsync("GetDbMinetraConnection", New Object() {License}, Me.GetDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDbMinetraConnectionCompleted(Me, New GetDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveRootUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveRootUser(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo) As Integer
            ' Both the licence string and the user object go into the wrapped request, with
            ' License first to match the signature.
            Dim results() As Object = Me.Invoke("SaveRootUser", New Object() {License, SuperUserInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveRootUserAsync(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo)
            Me.SaveRootUserAsync(License, SuperUserInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveRootUserAsync(ByVal License As String, ByVal SuperUserInfo As CLS_SuperUserInfo, ByVal userState As Object)
            If (Me.SaveRootUserOperationCompleted Is Nothing) Then
                Me.SaveRootUserOperationCompleted = AddressOf Me.OnSaveRootUserOperationCompleted
            End If
            Me.InvokeAsync("SaveRootUser", New Object() {License, SuperUserInfo}, Me.SaveRootUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveRootUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveRootUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveRootUserCompleted(Me, New SaveRootUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRootUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRootUser(ByVal License As String) As CLS_SuperUserInfo
            Dim results() As Object = Me.Invoke("GetRootUser", New Object() {License})
            ' As with the other reference-type results, a missing response element comes back as
            ' Nothing.
            Return CType(results(0),CLS_SuperUserInfo)
        End Function
        
        Public Overloads Sub GetRootUserAsync(ByVal License As String)
            Me.GetRootUserAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetRootUserAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetRootUserOperationCompleted Is Nothing) Then
                Me.GetRootUserOperationCompleted = AddressOf Me.OnGetRootUserOperationCompleted
            End If
            Me.InvokeAsync("GetRootUser", New Object() {License}, Me.GetRootUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRootUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRootUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRootUserCompleted(Me, New GetRootUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            ' Unlike most operations here, SaveProject sends no separate License argument, only
            ' the project object.
            Dim results() As Object = Me.Invoke("SaveProject", New Object() {ProjectInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo)
            Me.SaveProjectAsync(ProjectInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.SaveProjectOperationCompleted Is Nothing) Then
                Me.SaveProjectOperationCompleted = AddressOf Me.OnSaveProjectOperationCompleted
            End If
            Me.InvokeAsync("SaveProject", New Object() {ProjectInfo}, Me.SaveProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveProjectCompleted(Me, New SaveProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProject(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProjectInfo
            ' ProjectId is boxed into the object array and serialized as an integer element next
            ' to License.
            Dim results() As Object = Me.Invoke("GetProject", New Object() {License, ProjectId})
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        Public Overloads Sub GetProjectAsync(ByVal License As String, ByVal ProjectId As Integer)
            Me.GetProjectAsync(License, ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectOperationCompleted Is Nothing) Then
                Me.GetProjectOperationCompleted = AddressOf Me.OnGetProjectOperationCompleted
            End If
            Me.InvokeAsync("GetProject", New Object() {License, ProjectId}, Me.GetProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectCompleted(Me, New GetProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects(ByVal License As String) As CLS_ProjectInfo()
            ' The array result is deserialized from the repeated elements in the response.
            Dim results() As Object = Me.Invoke("GetProjects", New Object() {License})
            ' The cast targets the whole array type, so an absent list yields Nothing. Callers
            ' should check for Nothing before reading its length.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        Public Overloads Sub GetProjectsAsync(ByVal License As String)
            Me.GetProjectsAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectsAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            Me.InvokeAsync("GetProjects", New Object() {License}, Me.GetProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo) As Integer
            ' The parameter name SateliteInfo is used as the XML element name in the wrapped
            ' request. It must stay spelled as the service expects, so correcting the spelling
            ' would change what is sent over the wire.
            Dim results() As Object = Me.Invoke("SaveProduct", New Object() {License, ProjectId, SateliteInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo)
            Me.SaveProductAsync(License, ProjectId, SateliteInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal userState As Object)
            If (Me.SaveProductOperationCompleted Is Nothing) Then
                Me.SaveProductOperationCompleted = AddressOf Me.OnSaveProductOperationCompleted
            End If
            Me.InvokeAsync("SaveProduct", New Object() {License, ProjectId, SateliteInfo}, Me.SaveProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveProductCompleted(Me, New SaveProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As CLS_ProductoSatelliteInfo
            ' ProjectId and ProductName together select the product, alongside the licence string.
            Dim results() As Object = Me.Invoke("GetProduct", New Object() {License, ProjectId, ProductName})
            Return CType(results(0),CLS_ProductoSatelliteInfo)
        End Function
        
        Public Overloads Sub GetProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String)
            Me.GetProductAsync(License, ProjectId, ProductName, Nothing)
        End Sub
        
        Public Overloads Sub GetProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String, ByVal userState As Object)
            If (Me.GetProductOperationCompleted Is Nothing) Then
                Me.GetProductOperationCompleted = AddressOf Me.OnGetProductOperationCompleted
            End If
            Me.InvokeAsync("GetProduct", New Object() {License, ProjectId, ProductName}, Me.GetProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductCompleted(Me, New GetProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProducts", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProducts(ByVal License As String, ByVal ProjectId As Integer) As CLS_ProductoSatelliteInfo()
            Dim results() As Object = Me.Invoke("GetProducts", New Object() {License, ProjectId})
            ' Like GetProjects, this returns an array that may be Nothing when the response
            ' carries no list.
            Return CType(results(0),CLS_ProductoSatelliteInfo())
        End Function
        
        Public Overloads Sub GetProductsAsync(ByVal License As String, ByVal ProjectId As Integer)
            Me.GetProductsAsync(License, ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetProductsAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProductsOperationCompleted Is Nothing) Then
                Me.GetProductsOperationCompleted = AddressOf Me.OnGetProductsOperationCompleted
            End If
            Me.InvokeAsync("GetProducts", New Object() {License, ProjectId}, Me.GetProductsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductsCompleted(Me, New GetProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteProduct(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String) As Integer
            ' This takes the same arguments as GetProduct but invokes DeleteProduct, so the two
            ' calls differ only in the operation name and the return type.
            Dim results() As Object = Me.Invoke("DeleteProduct", New Object() {License, ProjectId, ProductName})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String)
            Me.DeleteProductAsync(License, ProjectId, ProductName, Nothing)
        End Sub
        
        Public Overloads Sub DeleteProductAsync(ByVal License As String, ByVal ProjectId As Integer, ByVal ProductName As String, ByVal userState As Object)
            If (Me.DeleteProductOperationCompleted Is Nothing) Then
                Me.DeleteProductOperationCompleted = AddressOf Me.OnDeleteProductOperationCompleted
            End If
            Me.InvokeAsync("DeleteProduct", New Object() {License, ProjectId, ProductName}, Me.DeleteProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteProductCompleted(Me, New DeleteProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Pass the same userState object that was given to one of the Async methods. The base
        ''' class uses it to find and abort that pending call.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at localhost on a port of 1024 or higher. The constructor
        ''' and the Url setter both use it to choose the automatic credential behaviour.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns false before the Uri constructor runs, so a missing URL counts as
            ' not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a relative or malformed string. Such an
            ' exception leaves the constructor or the Url setter before any assignment happens.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
End Namespace

' Data shapes and completion types for a products web service exchanged over SOAP. Five
' serializable classes mirror the service's XML types in one XML namespace: product entries,
' rules, version bulletins, files, and an installation record that nests arrays of files and
' rules. Each asynchronous operation pairs a delegate with an AsyncCompletedEventArgs subclass.
' The handler receives the args, and their Result checks for error or cancellation before casting
' the first reply element to the operation's return type. AuthSoapHd carries a user name and
' password as a SOAP header and can hold extra attributes.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProductsService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CLS_ProductoInfo
        
        ''' <summary>
        ''' Each property below only passes through to its backing field, with no validation.
        ''' XmlSerializer reads and writes the public properties, so renaming a field alone changes
        ''' nothing in the XML, but renaming a property changes the element name.
        ''' </summary>
        Private nombreField As String
        
        Private versionField As String
        
        Private descripcionField As String
        
        Private uRLField As String
        
        ''' <summary>
        ''' Boolean fields default to False, so a reply that omits the element reads as False.
        ''' </summary>
        Private automaticoField As Boolean
        
        Private aplicarReglasField As Boolean
        
        Private eXEField As String
        
        ''' <summary>
        ''' Holds the image as Base64 text; nothing here decodes or checks it, so a caller must
        ''' convert it, for example with Convert.FromBase64String, and handle malformed input.
        ''' </summary>
        Private imageBase64Field As String
        
        Private bloqueadaField As Boolean
        
        ''' <summary>
        ''' Nombre and the other String properties return Nothing when the reply omits the element
        ''' and an empty string when the element is present but empty, so check both.
        ''' </summary>
        Public Property Nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Descripcion() As String
            Get
                Return Me.descripcionField
            End Get
            Set
                Me.descripcionField = value
            End Set
        End Property
        
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Automatico and AplicarReglas, like Bloqueada, cannot tell an explicit False apart from
        ''' an element the reply left out.
        ''' </summary>
        Public Property Automatico() As Boolean
            Get
                Return Me.automaticoField
            End Get
            Set
                Me.automaticoField = value
            End Set
        End Property
        
        Public Property AplicarReglas() As Boolean
            Get
                Return Me.aplicarReglasField
            End Get
            Set
                Me.aplicarReglasField = value
            End Set
        End Property
        
        Public Property EXE() As String
            Get
                Return Me.eXEField
            End Get
            Set
                Me.eXEField = value
            End Set
        End Property
        
        Public Property ImageBase64() As String
            Get
                Return Me.imageBase64Field
            End Get
            Set
                Me.imageBase64Field = value
            End Set
        End Property
        
        Public Property Bloqueada() As Boolean
            Get
                Return Me.bloqueadaField
            End Get
            Set
                Me.bloqueadaField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CLS_ReglaInfo
        
        ''' <summary>
        ''' Rule entry: an operator, a value, an action code and parameters, all kept as text except
        ''' Accion; nothing here parses or validates the operator or the parameters.
        ''' </summary>
        Private operadorField As String
        
        Private valorField As String
        
        ''' <summary>
        ''' Plain Integer that defaults to 0; this class gives its values no meaning and limits
        ''' their range in no way.
        ''' </summary>
        Private accionField As Integer
        
        Private parametrosField As String
        
        Public Property Operador() As String
            Get
                Return Me.operadorField
            End Get
            Set
                Me.operadorField = value
            End Set
        End Property
        
        Public Property Valor() As String
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
            End Set
        End Property
        
        Public Property Accion() As Integer
            Get
                Return Me.accionField
            End Get
            Set
                Me.accionField = value
            End Set
        End Property
        
        Public Property Parametros() As String
            Get
                Return Me.parametrosField
            End Get
            Set
                Me.parametrosField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CLS_VersionBoletinInfo
        
        ''' <summary>
        ''' One entry of a version history: version text, a date, bulletin text and a bulletin link.
        ''' </summary>
        Private versionField As String
        
        ''' <summary>
        ''' Date is a value type, so an unset or absent Fecha reads as Date.MinValue (1/1/0001), not
        ''' Nothing; test for that before showing or comparing it.
        ''' </summary>
        Private fechaField As Date
        
        Private boletinField As String
        
        Private uRLBoletinField As String
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Fecha() As Date
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property
        
        Public Property Boletin() As String
            Get
                Return Me.boletinField
            End Get
            Set
                Me.boletinField = value
            End Set
        End Property
        
        Public Property URLBoletin() As String
            Get
                Return Me.uRLBoletinField
            End Get
            Set
                Me.uRLBoletinField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CLS_ArchivoInfo
        
        ''' <summary>
        ''' Describes one file of an installation. Version is text, so ordinary string ordering puts
        ''' "10" before "9"; parse with System.Version first if the order matters.
        ''' </summary>
        Private nombreField As String
        
        Private versionField As String
        
        ''' <summary>
        ''' Another Boolean that reads False when the element is missing, so an absent value and an
        ''' explicit False look the same.
        ''' </summary>
        Private replaceField As Boolean
        
        Public Property Nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Replace() As Boolean
            Get
                Return Me.replaceField
            End Get
            Set
                Me.replaceField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CLS_InstalacionInfo
        
        ''' <summary>
        ''' Installation record for one product version, and the only class here that nests other
        ''' types: it holds arrays of CLS_ArchivoInfo and CLS_ReglaInfo.
        ''' </summary>
        Private productoField As String
        
        Private versionField As String
        
        Private fechaField As Date
        
        Private uRLDescargaField As String
        
        Private boletinField As String
        
        Private uRLBoletinField As String
        
        ''' <summary>
        ''' Both arrays start as Nothing until set, so check for Nothing before looping. The getters
        ''' return the stored array itself, so edits to its elements change this object.
        ''' </summary>
        Private archivosField() As CLS_ArchivoInfo
        
        Private reglasField() As CLS_ReglaInfo
        
        Public Property Producto() As String
            Get
                Return Me.productoField
            End Get
            Set
                Me.productoField = value
            End Set
        End Property
        
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        Public Property Fecha() As Date
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property
        
        Public Property URLDescarga() As String
            Get
                Return Me.uRLDescargaField
            End Get
            Set
                Me.uRLDescargaField = value
            End Set
        End Property
        
        Public Property Boletin() As String
            Get
                Return Me.boletinField
            End Get
            Set
                Me.boletinField = value
            End Set
        End Property
        
        Public Property URLBoletin() As String
            Get
                Return Me.uRLBoletinField
            End Get
            Set
                Me.uRLBoletinField = value
            End Set
        End Property
        
        Public Property Archivos() As CLS_ArchivoInfo()
            Get
                Return Me.archivosField
            End Get
            Set
                Me.archivosField = value
            End Set
        End Property
        
        Public Property Reglas() As CLS_ReglaInfo()
            Get
                Return Me.reglasField
            End Get
            Set
                Me.reglasField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Signature for this operation's completion event; sender is whatever raised the event, and e
    ''' carries the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array; Result reads only its first element.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws before the cast when the call failed (TargetInvocationException around
                ' Error) or was cancelled (InvalidOperationException).
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the completion of the latest-products call; its args expose Result as a
    ''' CLS_ProductoInfo array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetLastProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetLastProductsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetLastProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array; if it is empty, Result throws IndexOutOfRangeException once the error
        ''' checks pass.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so callers outside the assembly cannot build one; exception and cancelled go to
        ''' the base so that Result can check them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the array object from the reply, not a copy; a Nothing first element gives
        ''' Nothing here.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_ProductoInfo()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CLS_ProductoInfo())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the previous handler, but paired with GetProductosCompletedEventArgs, whose
    ''' Result is also CLS_ProductoInfo().
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetProductosCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductosCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetProductosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CLS_ProductoInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' As in the other args, the cast throws InvalidCastException if the first element
                ' is not a CLS_ProductoInfo array.
                Return CType(Me.results(0),CLS_ProductoInfo())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler for the version-history completion; read e.Error or e.Cancelled before e.Result to
    ''' avoid the exception that Result throws.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetHistorialVersionesCompletedEventHandler(ByVal sender As Object, ByVal e As GetHistorialVersionesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetHistorialVersionesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CLS_VersionBoletinInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' Entries come in whatever order the reply held them, because nothing here sorts
                ' them.
                Return CType(Me.results(0),CLS_VersionBoletinInfo())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler for the installation completion, whose Result is a single CLS_InstalacionInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetInstalacionCompletedEventHandler(ByVal sender As Object, ByVal e As GetInstalacionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class GetInstalacionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply array; only element 0 is read, as one CLS_InstalacionInfo.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CLS_InstalacionInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' A single record rather than an array; its nested Archivos and Reglas arrays come
                ' with it and may still be Nothing.
                Return CType(Me.results(0),CLS_InstalacionInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' UserName and Password travel as plain text elements of the header, in the header's XML
        ''' namespace; nothing here encodes or hashes them.
        ''' </summary>
        Private userNameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' On deserialization it collects any header attributes that match no other member and
        ''' writes them back on serialization, so unknown attributes survive a round trip.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored exactly as given in a String field and serialized as text, like UserName.
        ''' </summary>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing until attributes arrive or are set; a Nothing or empty array writes no extra
        ''' attributes.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
End Namespace

' Data types and asynchronous completion arguments for an XML web service client. The three CLS_
' classes are plain property bags that XmlSerializer reads and writes through their public
' properties, with no change notification or validation. Each CompletedEventArgs class wraps the
' object array delivered when an asynchronous call finishes, and exposes its first element as a
' typed Result. Reading Result first rethrows any error or cancellation recorded for the call, so
' a handler should check Error and Cancelled, or be ready to catch, before reading it.
Namespace LicenseService

    ''' <summary>
    ''' XmlType puts this type in the namespace named in the attribute. The service's XML must use
    ''' that same namespace; otherwise XmlSerializer treats the elements as unknown and skips them,
    ''' and the properties keep their defaults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_CFDIInfo
        Inherits Object

        Private emisorRfcField As String

        Private emisorRazonSocialField As String

        Private receptorRfcField As String

        Private receptorRazonSocialField As String

        Private serieField As String

        ''' <summary>
        ''' Value-type fields start at their defaults (0, or Date's default value for
        ''' fechaTimbradoField). An element missing from the XML leaves those defaults rather than
        ''' Nothing; only the String fields can be Nothing.
        ''' </summary>
        Private folioField As Integer

        Private tipoComprobanteField As String

        Private fechaTimbradoField As Date

        Private uUIDField As String

        ''' <summary>
        ''' Decimal keeps amounts exact in base ten: 0.10 plus 0.20 gives exactly 0.30, which Double
        ''' does not. Subtotal, Iva and Total can therefore be added or compared without binary
        ''' rounding drift.
        ''' </summary>
        Private subtotalField As Decimal

        Private ivaField As Decimal

        Private totalField As Decimal

        Private cFDXMLField As String

        ''' <summary>
        ''' Long, unlike the Integer Id fields of the other classes, so values above 2,147,483,647
        ''' fit here. Copying one into an Integer variable can overflow.
        ''' </summary>
        Private idLicenciaField As Long

        Private idProyectoField As Long

        ''' <summary>
        ''' Setters store the value exactly as given, with no trimming or format check. Any format
        ''' rule for these strings has to be enforced by the caller or by the service.
        ''' </summary>
        Public Property EmisorRfc() As String
            Get
                Return Me.emisorRfcField
            End Get
            Set
                Me.emisorRfcField = value
            End Set
        End Property

        Public Property EmisorRazonSocial() As String
            Get
                Return Me.emisorRazonSocialField
            End Get
            Set
                Me.emisorRazonSocialField = value
            End Set
        End Property

        Public Property ReceptorRfc() As String
            Get
                Return Me.receptorRfcField
            End Get
            Set
                Me.receptorRfcField = value
            End Set
        End Property

        Public Property ReceptorRazonSocial() As String
            Get
                Return Me.receptorRazonSocialField
            End Get
            Set
                Me.receptorRazonSocialField = value
            End Set
        End Property

        Public Property Serie() As String
            Get
                Return Me.serieField
            End Get
            Set
                Me.serieField = value
            End Set
        End Property

        Public Property Folio() As Integer
            Get
                Return Me.folioField
            End Get
            Set
                Me.folioField = value
            End Set
        End Property

        Public Property TipoComprobante() As String
            Get
                Return Me.tipoComprobanteField
            End Get
            Set
                Me.tipoComprobanteField = value
            End Set
        End Property

        ''' <summary>
        ''' A Date holds no offset. When the XML value carries an offset, XmlSerializer may shift
        ''' the value into local time while reading it, so the stored value can differ from the
        ''' literal text.
        ''' </summary>
        Public Property FechaTimbrado() As Date
            Get
                Return Me.fechaTimbradoField
            End Get
            Set
                Me.fechaTimbradoField = value
            End Set
        End Property

        Public Property UUID() As String
            Get
                Return Me.uUIDField
            End Get
            Set
                Me.uUIDField = value
            End Set
        End Property

        Public Property Subtotal() As Decimal
            Get
                Return Me.subtotalField
            End Get
            Set
                Me.subtotalField = value
            End Set
        End Property

        Public Property Iva() As Decimal
            Get
                Return Me.ivaField
            End Get
            Set
                Me.ivaField = value
            End Set
        End Property

        Public Property Total() As Decimal
            Get
                Return Me.totalField
            End Get
            Set
                Me.totalField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds an entire XML document as one string. XmlSerializer escapes its markup on write
        ''' and unescapes it on read, so the text arrives unchanged rather than as nested elements.
        ''' </summary>
        Public Property CFDXML() As String
            Get
                Return Me.cFDXMLField
            End Get
            Set
                Me.cFDXMLField = value
            End Set
        End Property

        Public Property IdLicencia() As Long
            Get
                Return Me.idLicenciaField
            End Get
            Set
                Me.idLicenciaField = value
            End Set
        End Property

        Public Property IdProyecto() As Long
            Get
                Return Me.idProyectoField
            End Get
            Set
                Me.idProyectoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Follows the same serializer rules as CLS_CFDIInfo: each public read/write property maps to
    ''' an element, and Id stays 0 when its element is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_LibraryInfo
        Inherits Object

        Private idField As Integer

        Private nameField As String

        Private descriptionField As String

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ProjectInfo
        Inherits Object

        Private idField As Integer

        Private nameField As String

        ''' <summary>
        ''' Decimal, so a price such as 19.99 is held exactly rather than as a binary approximation.
        ''' </summary>
        Private priceField As Decimal

        Private commentField As String

        Public Property Id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property

        Public Property Comment() As String
            Get
                Return Me.commentField
            End Get
            Set
                Me.commentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Only code in this assembly can create instances, because the constructor is Friend. One is
    ''' built when the asynchronous CreateProject call finishes, and the base class records the
    ''' exception, the cancellation flag and the caller's state object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CreateProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The array carries the operation's return values; Result reads only element 0.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                ' Throws before results is touched if the call failed or was cancelled. A recorded
                ' error comes out wrapped in TargetInvocationException, and cancellation comes out
                ' as InvalidOperationException. As a result, results(0) is read only for a call
                ' that completed normally.
                Me.RaiseExceptionIfNecessary
                ' CType from Object converts rather than merely casts. A boxed 42 gives 42, the
                ' string "42" also gives 42, and Nothing gives 0. A value that cannot be converted
                ' throws InvalidCastException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeleteProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' For Boolean, Nothing in the first element converts to False, so it reads as a
                ' negative answer rather than raising an error.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ExisteCFDICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetClientTableForLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' For DataTable the conversion is a reference cast: Nothing passes through as
                ' Nothing, and any other type throws InvalidCastException. Check the result for
                ' Nothing before touching its rows.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProjectAllInfoTableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProjectDatabaseUsesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Nothing is cached: each read of Result repeats the error check and the conversion.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProjectTableForSerialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' Every read returns the same DataTable instance, so changes one handler makes to
                ' it are visible to any later reader.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetSerialTableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For String, Nothing stays Nothing, and a value of another type is converted to
                ' its text form; for example, a boxed 5 becomes "5".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

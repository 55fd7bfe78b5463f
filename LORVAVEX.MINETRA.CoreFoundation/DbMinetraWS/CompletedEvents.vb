Option Strict Off
Option Explicit On

Namespace DbMinetraWS

    ''' <summary>
    ''' The credentials header that Service sends with every call (AuthHeaderValue).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Partial Public Class AuthHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' XmlSerializer writes this as a child element of the header, in the namespace set by
        ''' XmlType.
        ''' </summary>
        Public Property UserName As String

        ''' <summary>
        ''' Goes into the header element exactly as assigned; nothing here hashes or encodes it.
        ''' </summary>
        Public Property Password As String

        ''' <summary>
        ''' Collects attributes on the incoming header element that match no property, and writes
        ''' them back out when the header is serialized.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr As System.Xml.XmlAttribute()
    End Class

    ''' <summary>
    ''' Signature of the handler raised when an asynchronous HelloWorld call completes; e carries
    ''' the outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    ''' <summary>
    ''' Wraps the outcome of one HelloWorld call for HelloWorldCompletedEventHandler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' The call's return values as the proxy passes them in. Only element 0 is read, so it must
        ''' hold the reply.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Being Friend, it can be built only by code in this assembly. The exception, the
        ''' cancelled flag and userState go to the base AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps the error and the cancel flag, which RaiseExceptionIfNecessary
            ' checks later.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the array reference itself; assigning an array variable does not copy its
            ' elements.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. As a result, Result never
                ' yields a value from a failed call.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing rather than raising an exception.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed SaveLicence call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub SaveLicenceCompletedEventHandler(ByVal sender As Object, ByVal e As SaveLicenceCompletedEventArgs)

    ''' <summary>
    ''' Same layout as HelloWorldCompletedEventArgs, but with an Integer result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SaveLicenceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Reading it after a failed or cancelled call throws instead of returning a value.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' CType unboxes the element. A Nothing element reads as 0, so a 0 here cannot tell
                ' a null reply from a real zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed SaveDbMinetraConnection call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub SaveDbMinetraConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As SaveDbMinetraConnectionCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SaveDbMinetraConnectionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Filled once by the constructor and only read afterwards.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Integer reply of SaveDbMinetraConnection, guarded by RaiseExceptionIfNecessary like the
        ''' other results.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Same unboxing as the SaveLicence result: a Nothing element gives 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed GetDbMinetraConnection call, whose reply is a CLS_SQLConnectionInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GetDbMinetraConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As GetDbMinetraConnectionCompletedEventArgs)

    ''' <summary>
    ''' Unlike the Integer results, this result is a reference type, so an absent reply stays
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetDbMinetraConnectionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Every read returns the same object, so a change made through one reader is seen by all
        ''' others.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_SQLConnectionInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' A reference cast: Nothing stays Nothing, and an object of any other type throws
                ' InvalidCastException.
                Return CType(Me.results(0),CLS_SQLConnectionInfo)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed SaveRootUser call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub SaveRootUserCompletedEventHandler(ByVal sender As Object, ByVal e As SaveRootUserCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SaveRootUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' Receives the results array, the error if any, the cancel flag, and the state object
        ''' given when the call was started.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Integer reply. Read it only after checking e.Error and e.Cancelled, or be ready to catch
        ''' the exception it throws.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed GetRootUser call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GetRootUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetRootUserCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetRootUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The CLS_SuperUserInfo reply, or Nothing when element 0 is Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_SuperUserInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CLS_SuperUserInfo)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed SaveProject call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub SaveProjectCompletedEventHandler(ByVal sender As Object, ByVal e As SaveProjectCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SaveProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Integer reply of SaveProject; as with the other Integer results, a null element reads as
        ''' 0.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed GetProject call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GetProjectCompletedEventHandler(ByVal sender As Object, ByVal e As GetProjectCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProjectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' The CLS_ProjectInfo reply, or Nothing when element 0 is Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_ProjectInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CLS_ProjectInfo)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed GetProjects call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GetProjectsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProjectsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProjectsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Nothing when element 0 is Nothing, so check it before iterating; an empty array is a
        ''' different outcome.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_ProjectInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' Only the array's own type is checked by the cast, not each element in turn.
                Return CType(Me.results(0),CLS_ProjectInfo())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed SaveProduct call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub SaveProductCompletedEventHandler(ByVal sender As Object, ByVal e As SaveProductCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SaveProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Throws on a failed or cancelled call; otherwise yields the Integer the service returned.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element unboxes to 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed GetProduct call, whose reply is a CLS_ProductoSatelliteInfo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GetProductCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProductCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Every read returns the same reference held in element 0, or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_ProductoSatelliteInfo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CLS_ProductoSatelliteInfo)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed GetProducts call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub GetProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Nothing when element 0 is Nothing; otherwise the array as the proxy stored it.
        ''' </summary>
        Public ReadOnly Property Result() As CLS_ProductoSatelliteInfo()
            Get
                Me.RaiseExceptionIfNecessary
                ' The whole array is cast at once, as with GetProjects.
                Return CType(Me.results(0),CLS_ProductoSatelliteInfo())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler for a completed DeleteProduct call, following the same sender-and-args shape as the
    ''' others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub DeleteProductCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteProductCompletedEventArgs)
End Namespace

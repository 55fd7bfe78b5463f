' Two event-argument types carry the outcome of an asynchronous web service call. Each constructor
' stores the raw result array alongside the error, cancellation flag and caller state, and each
' typed accessor checks for an error or cancellation before converting the first result element.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public NotInheritable Class StringResultEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the raw values returned by the call; only element 0 is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public Function Text() As String
        ' Throws if the call failed or was cancelled, so the cast below runs only after a
        ' successful call.
        Me.RaiseExceptionIfNecessary
        Return CType(Me.results(0),String)
    End Function
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public NotInheritable Class BoolResultEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public Function Flag() As Boolean
        ' Same guard as Text, run before element 0 is converted to a Boolean.
        Me.RaiseExceptionIfNecessary
        Return CType(Me.results(0),Boolean)
    End Function
End Class

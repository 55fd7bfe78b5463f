' Client-side types for a WCF service contract: two data contracts carried in its messages, and a
' proxy class that forwards each operation to the channel. ConnectionInfo and ContactInfo travel
' as parameters or return values of ServiceClient's operations. They keep incoming members they do
' not recognize in ExtensionData, so an object sent back to the service still carries them. Their
' setters raise PropertyChanged so that bound controls refresh. ServiceClient keeps no state of
' its own: ClientBase owns the channel, so each call's timeout, lifetime and failure behavior come
' from it.
Namespace GuardataService

    ''' <summary>
    ''' The contract name and namespace strings are what the data contract serializer matches
    ''' against the service's XML. Renaming the class does not change the wire format, but editing
    ''' either string stops incoming ConnectionInfo elements from mapping onto this type.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="ConnectionInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/GuardataWcfService.EntityObjects"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class ConnectionInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' NonSerialized makes Serializable-based formatters skip this field. The data contract
        ''' serializer fills it through the IExtensibleDataObject property instead, so members sent
        ''' by the service that this type does not declare survive a round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets a Serializable-path stream that lacks this field still deserialize,
        ''' leaving the field Nothing instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoginField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ServerField As String

        '''<summary>
        '''Gets or sets the structure containing the data that was left unrecognized by this version.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Login() As String
            Get
                Return Me.LoginField
            End Get
            Set
                ' The comparison is by reference, not by content. Assigning the very same
                ' instance, or Nothing when the field is already Nothing, stores nothing and
                ' raises nothing. A separately built string with the same characters still
                ' replaces the field and raises PropertyChanged again.
                If (Object.ReferenceEquals(Me.LoginField, value) <> True) Then
                    Me.LoginField = value
                    ' The event is raised after the field is stored, so a handler that reads Login
                    ' back sees the new value.
                    Me.RaisePropertyChanged(p.a(-204191089))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswordField, value) <> True) Then
                    Me.PasswordField = value
                    Me.RaisePropertyChanged(p.a(-204168810))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Server() As String
            Get
                Return Me.ServerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ServerField, value) <> True) Then
                    Me.ServerField = value
                    Me.RaisePropertyChanged(p.a(-204160868))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Declared to satisfy INotifyPropertyChanged; data-binding code subscribes to it to learn
        ''' which property a setter changed.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so setters can call this before
        ''' anyone subscribes. Protected limits raising the event to this class and its subclasses.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Shares ConnectionInfo's contract namespace, so both types resolve from one schema namespace;
    ''' the Name string must match the service's type exactly.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="ContactInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/GuardataWcfService.EntityObjects"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class ContactInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String

        ''' <summary>
        ''' Integer and Boolean fields start at 0 and False. A message that omits Id or IsActivated
        ''' therefore leaves those defaults, and the reader cannot tell them apart from values that
        ''' were actually sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActivatedField As Boolean

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UserNameField As String

        '''<summary>
        '''Gets or sets the structure containing the data that was left unrecognized by this version.
        '''</summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> True) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged(p.a(-204150102))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set
                ' Value types compare by value here, unlike the string setters. Setting Id from 5
                ' to 5 raises nothing; setting it from 5 to 6 stores 6 and raises PropertyChanged
                ' once.
                If (Me.IdField.Equals(value) <> True) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged(p.a(-204172143))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsActivated() As Boolean
            Get
                Return Me.IsActivatedField
            End Get
            Set
                ' The same value comparison applies to the flag: only a real change between True
                ' and False notifies listeners.
                If (Me.IsActivatedField.Equals(value) <> True) Then
                    Me.IsActivatedField = value
                    Me.RaisePropertyChanged(p.a(-204190989))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) <> True) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged(p.a(-204172058))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswordField, value) <> True) Then
                    Me.PasswordField = value
                    Me.RaisePropertyChanged(p.a(-204168810))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UserName() As String
            Get
                Return Me.UserNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UserNameField, value) <> True) Then
                    Me.UserNameField = value
                    Me.RaisePropertyChanged(p.a(-204191007))
                End If
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Proxy for the service contract. Every member is a one-line pass-through to ClientBase's
    ''' Channel, so binding, timeouts and error translation all come from the endpoint ClientBase
    ''' was configured with. A fault or communication failure surfaces as an exception thrown from
    ''' the call itself.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService)
        Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService

        ''' <summary>
        ''' Returns nothing, so the only sign that the call failed is an exception from the channel.
        ''' </summary>
        Public Sub DoWork() Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.DoWork
            MyBase.Channel.DoWork
        End Sub

        Public Function HelloWorld() As String Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.HelloWorld
            Return MyBase.Channel.HelloWorld
        End Function

        ''' <summary>
        ''' Each call is one synchronous round trip. The returned ContactInfo is a newly
        ''' deserialized object, so edits to it stay local until it is sent to the service in
        ''' another call.
        ''' </summary>
        Public Function GetUser(ByVal User As String) As LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.ContactInfo Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.GetUser
            Return MyBase.Channel.GetUser(User)
        End Function

        Public Function GetUserById(ByVal UserId As Integer) As LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.ContactInfo Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.GetUserById
            Return MyBase.Channel.GetUserById(UserId)
        End Function

        Public Function ActivateUser(ByVal UserId As Integer) As LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.ContactInfo Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.ActivateUser
            Return MyBase.Channel.ActivateUser(UserId)
        End Function

        ''' <summary>
        ''' The argument is serialized when the call is made, including any ExtensionData it picked
        ''' up from an earlier reply. An object first obtained from GetUser therefore returns the
        ''' service's unknown members intact.
        ''' </summary>
        Public Function ContactConfigurationIsValid(ByVal ContactInfo As LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.ContactInfo) As Boolean Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.ContactConfigurationIsValid
            Return MyBase.Channel.ContactConfigurationIsValid(ContactInfo)
        End Function

        Public Function ContactEmailExists(ByVal Email As String) As Boolean Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.ContactEmailExists
            Return MyBase.Channel.ContactEmailExists(Email)
        End Function

        Public Function ContactUserNameExists(ByVal UserName As String) As Boolean Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.ContactUserNameExists
            Return MyBase.Channel.ContactUserNameExists(UserName)
        End Function

        ''' <summary>
        ''' Passes back whatever Integer the service replies with; the proxy neither checks nor
        ''' interprets it.
        ''' </summary>
        Public Function SaveContact(ByVal ContactInfo As LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.ContactInfo) As Integer Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.SaveContact
            Return MyBase.Channel.SaveContact(ContactInfo)
        End Function

        ''' <summary>
        ''' The two Integers go out in the order written. Swapping them at a call site still
        ''' compiles, but each value is then sent as the other parameter.
        ''' </summary>
        Public Function RegisterGuardataPurchase(ByVal GuardataUserId As Integer, ByVal LicenseOrderId As Integer) As Boolean Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.RegisterGuardataPurchase
            Return MyBase.Channel.RegisterGuardataPurchase(GuardataUserId, LicenseOrderId)
        End Function

        ''' <summary>
        ''' Takes no arguments and deserializes a new ConnectionInfo on each call, so a caller that
        ''' keeps an earlier instance does not see later changes made on the service.
        ''' </summary>
        Public Function GetGuardataConnectionInfo() As LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.ConnectionInfo Implements LORVAVEX.MINETRA.WinForms.Chk_Net.GuardataService.IService.GetGuardataConnectionInfo
            Return MyBase.Channel.GetGuardataConnectionInfo
        End Function
    End Class
End Namespace

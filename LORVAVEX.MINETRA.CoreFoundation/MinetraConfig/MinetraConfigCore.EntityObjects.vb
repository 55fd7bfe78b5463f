' A serializable mail-settings record with code, description, address, id, name, password, port,
' SSL flag and server, which a DataContractSerializer can read and write, and which notifies
' listeners when a value changes. Each public property reads its private backing field. Each
' setter first compares the old and new values, stores the new one only when they differ, and then
' calls RaisePropertyChanged with a name obtained from StringTable.Decode. ExtensionData holds
' incoming members that this contract does not declare, so they are written out again on the next
' serialization. A listener hears of a change only if it has subscribed to PropertyChanged before
' the setter runs.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization

Namespace MinetraConfig

    ''' <summary>
    ''' The data contract name and namespace given here, not the CLR type name, are what incoming
    ''' and outgoing XML is matched against, so renaming either stops this type from matching
    ''' payloads that use the current values.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CLS_Email_Info", [Namespace]:="http://schemas.datacontract.org/2004/07/MinetraConfigCore.EntityObjects"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CLS_Email_Info
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' NonSerialized keeps the [Serializable] formatters from writing this store, and
        ''' DebuggerBrowsable Never hides it from debugger windows.
        ''' </summary>
        <System.NonSerializedAttribute(),  _
         System.Diagnostics.DebuggerBrowsableAttribute(System.Diagnostics.DebuggerBrowsableState.Never)>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets the [Serializable] formatters read streams that lack this field; a
        ''' missing field keeps its default (Nothing for strings, 0 for numbers, False for
        ''' Booleans).
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PortField As Double

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SSLField As Boolean

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ServerField As String

        ''' <summary>
        ''' DataContractSerializer fills this during deserialization with elements that match no
        ''' DataMember and writes them back when serializing, so unknown data survives a
        ''' read-modify-write round trip.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' DataMember without a Name uses the property name as the element name, so renaming the
        ''' property changes the XML contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set(ByVal value As String)
                ' ReferenceEquals tests identity, not text: a different string instance with equal
                ' text counts as a change and raises the event, while assigning the same instance,
                ' or Nothing over Nothing, raises nothing.
                If (Object.ReferenceEquals(Me.CodeField, value) <> True) Then
                    Me.CodeField = value
                    ' The property name reported to listeners is whatever StringTable.Decode
                    ' returns for this integer key, so handlers that filter by name depend on that
                    ' lookup.
                    Me.RaisePropertyChanged(StringTable.Decode(-483852734))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> True) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483852812))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.EmailField, value) <> True) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483869339))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Id() As Integer
            Get
                Return Me.IdField
            End Get
            Set(ByVal value As Integer)
                ' Integer.Equals compares by value, so setting Id from 5 to 5 stores nothing and
                ' raises no event.
                If (Me.IdField.Equals(value) <> True) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483869327))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.NameField, value) <> True) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483852866))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Password() As String
            Get
                Return Me.PasswordField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.PasswordField, value) <> True) Then
                    Me.PasswordField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483869320))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Port() As Double
            Get
                Return Me.PortField
            End Get
            Set(ByVal value As Double)
                ' Double.Equals compares by value and treats NaN as equal to NaN, so setting 25
                ' over 25.0, or NaN over NaN, raises no event.
                If (Me.PortField.Equals(value) <> True) Then
                    Me.PortField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483852972))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SSL() As Boolean
            Get
                Return Me.SSLField
            End Get
            Set(ByVal value As Boolean)
                ' Setting the current Boolean again leaves the field alone and raises no event.
                If (Me.SSLField.Equals(value) <> True) Then
                    Me.SSLField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483869367))
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Server() As String
            Get
                Return Me.ServerField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.ServerField, value) <> True) Then
                    Me.ServerField = value
                    Me.RaisePropertyChanged(StringTable.Decode(-483853039))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Handlers run synchronously on the thread that calls the setter, before the setter
        ''' returns.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' RaiseEvent does nothing when no handler is attached, so no null check is needed; being
        ''' Protected, it also lets subclasses report changes of their own properties.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

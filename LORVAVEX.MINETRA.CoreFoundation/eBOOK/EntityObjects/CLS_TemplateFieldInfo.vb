' Holds the metadata for one field of a template as a plain property bag that the rest of the
' program reads and writes through the iField interface. Most properties are auto-implemented and
' start empty, false or zero, so a new instance can be filled in any order. FieldType, Length and
' Width are the only properties with explicit backing fields. Equality between two instances
' depends only on FieldName.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace eBook.EntityObjects

    ''' <summary>
    ''' Instances compare equal by FieldName alone, so two fields that differ in Id, TemplateId or
    ''' layout still count as equal.
    ''' </summary>
    Public Class CLS_TemplateFieldInfo
        Implements IEquatable(Of CLS_TemplateFieldInfo)
        Implements Interfaces.iField
        Public Property Id As Integer Implements Interfaces.iField.Id
        Public Property Description As String = String.Empty Implements Interfaces.iField.Description
        Public Property SectionType As Char Implements Interfaces.iField.SectionType
        Public Property IsMandatory As Boolean Implements Interfaces.iField.IsMandatory
        Public Property HelpId As Integer Implements Interfaces.iField.HelpId
        Public Property HelpName As String Implements Interfaces.iField.HelpName
        Public Property ParentField As String = String.Empty Implements Interfaces.iField.ParentField
        Public Property FilterField As String = String.Empty Implements Interfaces.iField.FilterField
        Public Property BindingTable As Integer Implements Interfaces.iField.BindingTable
        Public Property BindingBookName As String Implements Interfaces.iField.BindingBookName
        Public Property BindingField As String = String.Empty Implements Interfaces.iField.BindingField
        Public Property IsKeyField As Boolean Implements Interfaces.iField.IsKeyField
        Public Property TemplateId As Integer Implements Interfaces.iField.TemplateId
        ''' <summary>
        ''' The value is normalised to trimmed upper case on both write and read, so callers can
        ''' compare it directly with upper-case codes: " text " is stored and returned as "TEXT".
        ''' </summary>
        Public Property FieldType As String Implements Interfaces.iField.FieldType
            Get
                Return _fieldType.Trim.ToUpper
            End Get
            Set(value As String)
                ' Assigning Nothing throws here, because Trim is called on the incoming value.
                _fieldType = value.Trim.ToUpper
            End Set
        End Property
        ''' <summary>
        ''' Starts empty, so reading FieldType before any assignment returns an empty string, not
        ''' Nothing.
        ''' </summary>
        Private _fieldType As String = String.Empty
        Public Property Hide As Boolean Implements Interfaces.iField.Hide
        ''' <summary>
        ''' Unlike nearly every other property, this is not an iField member, so it is reachable
        ''' only through the concrete class.
        ''' </summary>
        Public Property ActualizaChecka As Boolean
        Public Property IsPassword As Boolean Implements Interfaces.iField.IsPassword
        Public Property PasswordTable As Integer Implements Interfaces.iField.PasswordTable
        ''' <summary>
        ''' Exposed as Integer but stored in a Short, so a value outside -32768 to 32767 cannot be
        ''' stored. Like ActualizaChecka, this property is not mapped to iField.
        ''' </summary>
        Public Property Length As Integer
            Get
                Return _length
            End Get
            Set(value As Integer)
                _length = value
            End Set
        End Property
        ''' <summary>
        ''' A field that is never assigned a length reports 50.
        ''' </summary>
        Private _length As Short = 50
        Public Property Validation As String = String.Empty Implements Interfaces.iField.Validation
        Public Property TabIndex As Integer Implements Interfaces.iField.TabIndex
        Public Property BaseField As Integer Implements Interfaces.iField.BaseField
        Public Property WebService As String = String.Empty Implements Interfaces.iField.WebService
        Public Property Unique As Boolean Implements Interfaces.iField.Unique
        Public Property Multiple As Boolean Implements Interfaces.iField.Multiple
        Public Property Formula As String = String.Empty Implements Interfaces.iField.Formula
        Public Property Letter As String = String.Empty Implements Interfaces.iField.Letter
        Public Property CalculationOrder As Integer Implements Interfaces.iField.CalculationOrder
        Public Property [ReadOnly] As Boolean Implements Interfaces.iField.ReadOnly
        Public Property Definitive As Boolean Implements Interfaces.iField.Definitive
        Public Property FieldName As String = String.Empty Implements Interfaces.iField.FieldName
        Public Property Documentation As String = String.Empty Implements Interfaces.iField.Documentation
        Public Property SpecialValidation As String = String.Empty Implements Interfaces.iField.SpecialValidation
        Public Property SpecialFunction As String = String.Empty Implements Interfaces.iField.SpecialFunction
        Public Property AutomaticSpecialFunction As Boolean Implements Interfaces.iField.AutomaticSpecialFunction
        Public Property LinkToBook As Integer Implements Interfaces.iField.LinkToBook
        Public Property UseColor As Boolean Implements Interfaces.iField.UseColor
        Public Property LinkToBookName As String Implements Interfaces.iField.LinkToBookName
        Public Property View As Integer Implements Interfaces.iField.View
        Public Property DefaultValue As String = String.Empty Implements Interfaces.iField.DefaultValue
        Public Property HourType As Boolean Implements Interfaces.iField.HourType
        Public Property PageIndex As Integer Implements Interfaces.iField.PageIndex
        Public Property Coord_X As Integer Implements Interfaces.iField.Coord_X
        Public Property Coord_Y As Integer Implements Interfaces.iField.Coord_Y
        ''' <summary>
        ''' Same Integer-over-Short storage as Length, with a default of 112 when no width is set.
        ''' </summary>
        Public Property Width As Integer Implements Interfaces.iField.Width
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
            End Set
        End Property
        Private _width As Short = 112
        Public Property IsTotalizable As Boolean Implements Interfaces.iField.IsTotalizable
        Public Property MultiLine As Boolean Implements Interfaces.iField.MultiLine
        Public Property IsEmail As Boolean Implements Interfaces.iField.IsEmail
        Public Property EnvironmentVariable As CLS_EnvironmentVariables.eVariable Implements Interfaces.iField.EnvironmentVariable
        Public Property DisplayFormat As String = String.Empty Implements Interfaces.iField.DisplayFormat
        Public Property FunctionInParameters As String = String.Empty Implements Interfaces.iField.FunctionInParameters
        Public Property FunctionOutParameters As String = String.Empty Implements Interfaces.iField.FunctionOutParameters
        ''' <summary>
        ''' Overloads only the typed Equals. The match is tried by reference first, then by a
        ''' case-insensitive text comparison.
        ''' </summary>
        Public Overloads Function Equals(ByVal other As CLS_TemplateFieldInfo) As Boolean Implements IEquatable(Of CLS_TemplateFieldInfo).Equals
            ' Is compares string references, which catches the same instance and both FieldName
            ' values being Nothing. In the Nothing case this branch returns True.
            If other IsNot Nothing AndAlso Me.FieldName Is other.FieldName Then
                Equals = True
            ElseIf Me Is Nothing OrElse other Is Nothing Then
                Equals = False
            Else
                ' Ignores case, so "Amount" and "AMOUNT" are equal. If only one name is Nothing,
                ' Compare returns a non-zero result and the fields are unequal.
                Equals = (String.Compare(Me.FieldName, other.FieldName, True) = 0)
            End If
        End Function
    End Class

End Namespace

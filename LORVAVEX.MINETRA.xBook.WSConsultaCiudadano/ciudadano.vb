' Holds one citizen record as a plain data object that XmlSerializer can read from and write to
' XML, with every value kept exactly as it arrives and nothing checked or converted. Each public
' property is a pass-through over its own private field. The property's XmlElement attribute fixes
' its position in the element sequence and gives the child element no namespace qualifier. Every
' setter stores the incoming value and then calls RaisePropertyChanged with the property's own
' name, so bound views or listeners see each change. The properties share no state with each
' other, so they can be set in any order.
Imports System.ComponentModel
Imports System.Xml.Serialization


''' <summary>
''' The class-level attributes do the wiring: XmlType puts the complex type in the namespace given
''' here, Serializable allows runtime serialization of the fields, DebuggerStepThrough makes the
''' debugger step over these accessors, and GeneratedCode marks the class as tool output. Because
''' every serialized member below carries an explicit Order, XmlSerializer requires any new
''' serialized member to have one too. Otherwise it refuses to build a serializer for the type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3062.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.registrocivil.gob.ec")>  _
Public Class ciudadano
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Every backing field starts as Nothing. A record read from XML that lacks an element leaves
    ''' that field Nothing rather than an empty string, so readers must tell the two apart.
    ''' </summary>
    Private actaField As String
    
    Private actaDefuncionField As String
    
    Private actaMatrimonioField As String
    
    Private anioInscripcionField As String
    
    Private apellidosField As String
    
    Private calleField As String
    
    Private cantonDomicilioField As String
    
    Private cantonFallecimientoField As String
    
    Private cantonInscripcionField As String
    
    Private cantonInscripcionDefuncionField As String
    
    Private cantonInscripcionGeneroField As String
    
    Private cantonMatrimonioField As String
    
    Private cantonNacimientoField As String
    
    Private claseField As String
    
    Private claseDefuncionField As String
    
    Private claseMatrimonioField As String
    
    Private codigoCantonDomicilioField As String
    
    Private codigoCantonFallecimientoField As String
    
    Private codigoCantonInscripcionField As String
    
    Private codigoCantonInscripcionDefuncionField As String
    
    Private codigoCantonInscripcionGeneroField As String
    
    Private codigoCantonMatrimonioField As String
    
    Private codigoCantonNacimientoField As String
    
    Private codigoCondicionCeduladoField As String
    
    Private codigoCondicionDonanteField As String
    
    Private codigoDomicilioField As String
    
    ''' <summary>
    ''' Kept apart from errorField: one carries a code and the other carries text, and nothing here
    ''' ties them together or fills one from the other.
    ''' </summary>
    Private codigoErrorField As String
    
    Private codigoEstadoCivilField As String
    
    Private codigoGeneroField As String
    
    Private codigoGrupoEtnicoField As String
    
    Private codigoInstruccionField As String
    
    Private codigoLugarDefuncionField As String
    
    Private codigoLugarFallecimientoField As String
    
    Private codigoLugarInscripcionField As String
    
    Private codigoLugarInscripcionGeneroField As String
    
    Private codigoLugarMatrimonioField As String
    
    Private codigoLugarNacimientoField As String
    
    Private codigoNacionalidadField As String
    
    Private codigoNacionalidadMadreField As String
    
    Private codigoNacionalidadPadreField As String
    
    Private codigoPaisDomicilioField As String
    
    Private codigoPaisFallecimientoField As String
    
    Private codigoPaisInscripcionField As String
    
    Private codigoPaisInscripcionDefuncionField As String
    
    Private codigoPaisInscripcionGeneroField As String
    
    Private codigoPaisMatrimonioField As String
    
    Private codigoPaisNacimientoField As String
    
    Private codigoParroquiaDomicilioField As String
    
    Private codigoParroquiaFallecimientoField As String
    
    Private codigoParroquiaInscripcionField As String
    
    Private codigoParroquiaInscripcionDefuncionField As String
    
    Private codigoParroquiaInscripcionGeneroField As String
    
    Private codigoParroquiaMatrimonioField As String
    
    Private codigoParroquiaNacimientoField As String
    
    Private codigoProfesionField As String
    
    Private codigoProvinciaDomicilioField As String
    
    Private codigoProvinciaFallecimientoField As String
    
    Private codigoProvinciaInscripcionField As String
    
    Private codigoProvinciaInscripcionDefuncionField As String
    
    Private codigoProvinciaInscripcionGeneroField As String
    
    Private codigoProvinciaMatrimonioField As String
    
    Private codigoProvinciaNacimientoField As String
    
    Private codigoSexoField As String
    
    Private codigoTipoCedulaField As String
    
    Private condicionCeduladoField As String
    
    Private condicionDonanteField As String
    
    Private conyugeField As String
    
    Private domicilioField As String
    
    ''' <summary>
    ''' Stores the value behind the escaped [Error] property. The field name itself needs no
    ''' brackets because errorField is not a keyword.
    ''' </summary>
    Private errorField As String
    
    Private estadoCivilField As String
    
    ''' <summary>
    ''' Every date-like field in this class is a String, so no parsing, time zone handling or format
    ''' check happens on set. Whatever text the XML holds is returned unchanged by the getter.
    ''' </summary>
    Private fechaActualizacionField As String
    
    Private fechaCedulacionField As String
    
    Private fechaFallecimientoField As String
    
    Private fechaInscripcionDefuncionField As String
    
    Private fechaInscripcionGeneroField As String
    
    Private fechaInscripcionNacimientoField As String
    
    Private fechaMatrimonioField As String
    
    Private fechaNacimientoField As String
    
    ''' <summary>
    ''' This is one of only two non-string fields. It holds raw bytes that travel as base64 text in
    ''' XML, and the property returns this exact array instance rather than a copy.
    ''' </summary>
    Private firmaField() As Byte
    
    Private firmaElectronicaField As String
    
    ''' <summary>
    ''' This is the second byte array field. Like firmaField, it is stored and returned by
    ''' reference, so edits made to the array's contents bypass the setter and raise no change
    ''' notification.
    ''' </summary>
    Private fotografiaField() As Byte
    
    Private generoField As String
    
    Private grupoEtnicoField As String
    
    Private individualDactilarField As String
    
    Private instruccionField As String
    
    Private lugarDefuncionField As String
    
    Private lugarFallecimientoField As String
    
    Private lugarInscripcionField As String
    
    Private lugarInscripcionGeneroField As String
    
    Private lugarMatrimonioField As String
    
    Private lugarNacimientoField As String
    
    ''' <summary>
    ''' The leading capital of the property name NUI lowercases to nUIField here. The XML element
    ''' name comes from the property, not from this field, so renaming the field changes nothing on
    ''' the wire.
    ''' </summary>
    Private nUIField As String
    
    Private nacionalidadField As String
    
    Private nacionalidadMadreField As String
    
    Private nacionalidadPadreField As String
    
    Private nombreField As String
    
    Private nombreMadreField As String
    
    Private nombrePadreField As String
    
    Private nombresField As String
    
    ''' <summary>
    ''' This field and nuiMadreField and nuiPadreField sit behind elements spelled Nui, while the
    ''' citizen's own number uses NUI. XML element names are case sensitive, so each spelling must
    ''' stay exactly as written.
    ''' </summary>
    Private nuiConyugeField As String
    
    Private nuiMadreField As String
    
    Private nuiPadreField As String
    
    Private numeroCasaField As String
    
    Private observacionField As String
    
    Private observacionInstitucionField As String
    
    Private paginaField As String
    
    Private paginaDefuncionField As String
    
    Private paginaMatrimonioField As String
    
    Private paisDomicilioField As String
    
    Private paisFallecimientoField As String
    
    Private paisInscripcionField As String
    
    Private paisInscripcionDefuncionField As String
    
    Private paisInscripcionGeneroField As String
    
    Private paisMatrimonioField As String
    
    Private paisNacimientoField As String
    
    Private parroquiaDomicilioField As String
    
    Private parroquiaFallecimientoField As String
    
    Private parroquiaInscripcionField As String
    
    Private parroquiaInscripcionDefuncionField As String
    
    Private parroquiaInscripcionGeneroField As String
    
    Private parroquiaMatrimonioField As String
    
    Private parroquiaNacimientoField As String
    
    Private profesionField As String
    
    Private provinciaDomicilioField As String
    
    Private provinciaFallecimientoField As String
    
    Private provinciaInscripcionField As String
    
    Private provinciaInscripcionDefuncionField As String
    
    Private provinciaInscripcionGeneroField As String
    
    Private provinciaMatrimonioField As String
    
    Private provinciaNacimientoField As String
    
    Private sexoField As String
    
    Private tipoCedulaField As String
    
    ''' <summary>
    ''' The 135 backing fields map one to one onto properties with Order 0 through 134.
    ''' </summary>
    Private tomoField As String
    
    ''' <summary>
    ''' The three tomo fields are independent strings; no code keeps them consistent with the
    ''' matching pagina or acta fields.
    ''' </summary>
    Private tomoDefuncionField As String
    
    Private tomoMatrimonioField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property Acta() As String
        Get
            ' Getters only read the field: no lazy work, no default substitution, and no event.
            ' Calling one any number of times has no side effects.
            Return Me.actaField
        End Get
        Set
            ' The setter stores first and notifies second, so a handler that reads Acta back
            ' during the event already sees the new value. There is no equality check: assigning
            ' the same string again still raises the event.
            Me.actaField = value
            ' The literal must match the property name exactly. If the property is renamed and the
            ' string is not, data binding listeners keyed on the new name stop refreshing, and the
            ' compiler does not catch the mismatch.
            Me.RaisePropertyChanged("Acta")
        End Set
    End Property
    
    ''' <summary>
    ''' Order 1 places ActaDefuncion immediately after Acta in the written XML. For example, a
    ''' record with only these two set serializes as Acta then ActaDefuncion, whatever order the
    ''' setters were called in.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
    Public Property ActaDefuncion() As String
        Get
            Return Me.actaDefuncionField
        End Get
        Set
            Me.actaDefuncionField = value
            Me.RaisePropertyChanged("ActaDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
    Public Property ActaMatrimonio() As String
        Get
            Return Me.actaMatrimonioField
        End Get
        Set
            Me.actaMatrimonioField = value
            Me.RaisePropertyChanged("ActaMatrimonio")
        End Set
    End Property
    
    ''' <summary>
    ''' The registration year is kept as a string, so a value like a four-digit year is never
    ''' range-checked or converted. Arithmetic on it needs an explicit parse by the caller, which
    ''' must handle Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
    Public Property AnioInscripcion() As String
        Get
            Return Me.anioInscripcionField
        End Get
        Set
            Me.anioInscripcionField = value
            Me.RaisePropertyChanged("AnioInscripcion")
        End Set
    End Property
    
    ''' <summary>
    ''' Apellidos and Nombres are separate elements with no code joining them. Any full-name display
    ''' has to combine the two itself, and either one may be Nothing when its element was absent.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
    Public Property Apellidos() As String
        Get
            Return Me.apellidosField
        End Get
        Set
            Me.apellidosField = value
            Me.RaisePropertyChanged("Apellidos")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
    Public Property Calle() As String
        Get
            Return Me.calleField
        End Get
        Set
            Me.calleField = value
            Me.RaisePropertyChanged("Calle")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
    Public Property CantonDomicilio() As String
        Get
            Return Me.cantonDomicilioField
        End Get
        Set
            Me.cantonDomicilioField = value
            Me.RaisePropertyChanged("CantonDomicilio")
        End Set
    End Property
    
    ''' <summary>
    ''' This is one of several parallel place families (canton, province, parish, country) repeated
    ''' for birth, residence, registration, death, marriage and the Genero registration. Each
    ''' combination is its own independent field.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
    Public Property CantonFallecimiento() As String
        Get
            Return Me.cantonFallecimientoField
        End Get
        Set
            Me.cantonFallecimientoField = value
            Me.RaisePropertyChanged("CantonFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
    Public Property CantonInscripcion() As String
        Get
            Return Me.cantonInscripcionField
        End Get
        Set
            Me.cantonInscripcionField = value
            Me.RaisePropertyChanged("CantonInscripcion")
        End Set
    End Property
    
    ''' <summary>
    ''' CantonInscripcionDefuncion sits at Order 9 between CantonInscripcion and
    ''' CantonInscripcionGenero. The Order numbers follow a case-sensitive sort of the property
    ''' names, which gives the placement rule for any new member.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
    Public Property CantonInscripcionDefuncion() As String
        Get
            Return Me.cantonInscripcionDefuncionField
        End Get
        Set
            Me.cantonInscripcionDefuncionField = value
            Me.RaisePropertyChanged("CantonInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
    Public Property CantonInscripcionGenero() As String
        Get
            Return Me.cantonInscripcionGeneroField
        End Get
        Set
            Me.cantonInscripcionGeneroField = value
            Me.RaisePropertyChanged("CantonInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
    Public Property CantonMatrimonio() As String
        Get
            Return Me.cantonMatrimonioField
        End Get
        Set
            Me.cantonMatrimonioField = value
            Me.RaisePropertyChanged("CantonMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
    Public Property CantonNacimiento() As String
        Get
            Return Me.cantonNacimientoField
        End Get
        Set
            Me.cantonNacimientoField = value
            Me.RaisePropertyChanged("CantonNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' Clase, ClaseDefuncion and ClaseMatrimonio are plain strings with no shared logic. Setting
    ''' one raises a notification only for its own name.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
    Public Property Clase() As String
        Get
            Return Me.claseField
        End Get
        Set
            Me.claseField = value
            Me.RaisePropertyChanged("Clase")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
    Public Property ClaseDefuncion() As String
        Get
            Return Me.claseDefuncionField
        End Get
        Set
            Me.claseDefuncionField = value
            Me.RaisePropertyChanged("ClaseDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
    Public Property ClaseMatrimonio() As String
        Get
            Return Me.claseMatrimonioField
        End Get
        Set
            Me.claseMatrimonioField = value
            Me.RaisePropertyChanged("ClaseMatrimonio")
        End Set
    End Property
    
    ''' <summary>
    ''' A code property and its text counterpart, such as CodigoCantonDomicilio and CantonDomicilio,
    ''' are stored separately. Setting the code never updates the name or the other way round, so
    ''' the two can disagree if only one is changed.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
    Public Property CodigoCantonDomicilio() As String
        Get
            Return Me.codigoCantonDomicilioField
        End Get
        Set
            Me.codigoCantonDomicilioField = value
            Me.RaisePropertyChanged("CodigoCantonDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
    Public Property CodigoCantonFallecimiento() As String
        Get
            Return Me.codigoCantonFallecimientoField
        End Get
        Set
            Me.codigoCantonFallecimientoField = value
            Me.RaisePropertyChanged("CodigoCantonFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
    Public Property CodigoCantonInscripcion() As String
        Get
            Return Me.codigoCantonInscripcionField
        End Get
        Set
            Me.codigoCantonInscripcionField = value
            Me.RaisePropertyChanged("CodigoCantonInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
    Public Property CodigoCantonInscripcionDefuncion() As String
        Get
            Return Me.codigoCantonInscripcionDefuncionField
        End Get
        Set
            Me.codigoCantonInscripcionDefuncionField = value
            Me.RaisePropertyChanged("CodigoCantonInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
    Public Property CodigoCantonInscripcionGenero() As String
        Get
            Return Me.codigoCantonInscripcionGeneroField
        End Get
        Set
            Me.codigoCantonInscripcionGeneroField = value
            Me.RaisePropertyChanged("CodigoCantonInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
    Public Property CodigoCantonMatrimonio() As String
        Get
            Return Me.codigoCantonMatrimonioField
        End Get
        Set
            Me.codigoCantonMatrimonioField = value
            Me.RaisePropertyChanged("CodigoCantonMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
    Public Property CodigoCantonNacimiento() As String
        Get
            Return Me.codigoCantonNacimientoField
        End Get
        Set
            Me.codigoCantonNacimientoField = value
            Me.RaisePropertyChanged("CodigoCantonNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' The condition code and CondicionCedulado at Order 64 are independent fields; this class
    ''' performs no lookup between a code and its description.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
    Public Property CodigoCondicionCedulado() As String
        Get
            Return Me.codigoCondicionCeduladoField
        End Get
        Set
            Me.codigoCondicionCeduladoField = value
            Me.RaisePropertyChanged("CodigoCondicionCedulado")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
    Public Property CodigoCondicionDonante() As String
        Get
            Return Me.codigoCondicionDonanteField
        End Get
        Set
            Me.codigoCondicionDonanteField = value
            Me.RaisePropertyChanged("CodigoCondicionDonante")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
    Public Property CodigoDomicilio() As String
        Get
            Return Me.codigoDomicilioField
        End Get
        Set
            Me.codigoDomicilioField = value
            Me.RaisePropertyChanged("CodigoDomicilio")
        End Set
    End Property
    
    ''' <summary>
    ''' CodigoError is an ordinary string member with no special handling. A response that reports a
    ''' problem still deserializes into a normal object, and nothing in this class throws or signals
    ''' based on its content.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
    Public Property CodigoError() As String
        Get
            Return Me.codigoErrorField
        End Get
        Set
            Me.codigoErrorField = value
            Me.RaisePropertyChanged("CodigoError")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
    Public Property CodigoEstadoCivil() As String
        Get
            Return Me.codigoEstadoCivilField
        End Get
        Set
            Me.codigoEstadoCivilField = value
            Me.RaisePropertyChanged("CodigoEstadoCivil")
        End Set
    End Property
    
    ''' <summary>
    ''' CodigoGenero (Order 28) and CodigoSexo (Order 62) are distinct elements with distinct
    ''' fields; the class does not derive one from the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
    Public Property CodigoGenero() As String
        Get
            Return Me.codigoGeneroField
        End Get
        Set
            Me.codigoGeneroField = value
            Me.RaisePropertyChanged("CodigoGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
    Public Property CodigoGrupoEtnico() As String
        Get
            Return Me.codigoGrupoEtnicoField
        End Get
        Set
            Me.codigoGrupoEtnicoField = value
            Me.RaisePropertyChanged("CodigoGrupoEtnico")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=30)>  _
    Public Property CodigoInstruccion() As String
        Get
            Return Me.codigoInstruccionField
        End Get
        Set
            Me.codigoInstruccionField = value
            Me.RaisePropertyChanged("CodigoInstruccion")
        End Set
    End Property
    
    ''' <summary>
    ''' CodigoLugarDefuncion and CodigoLugarFallecimiento are two separate elements at Orders 31 and
    ''' 32, each with its own field. A value set on one is never seen through the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=31)>  _
    Public Property CodigoLugarDefuncion() As String
        Get
            Return Me.codigoLugarDefuncionField
        End Get
        Set
            Me.codigoLugarDefuncionField = value
            Me.RaisePropertyChanged("CodigoLugarDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=32)>  _
    Public Property CodigoLugarFallecimiento() As String
        Get
            Return Me.codigoLugarFallecimientoField
        End Get
        Set
            Me.codigoLugarFallecimientoField = value
            Me.RaisePropertyChanged("CodigoLugarFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=33)>  _
    Public Property CodigoLugarInscripcion() As String
        Get
            Return Me.codigoLugarInscripcionField
        End Get
        Set
            Me.codigoLugarInscripcionField = value
            Me.RaisePropertyChanged("CodigoLugarInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=34)>  _
    Public Property CodigoLugarInscripcionGenero() As String
        Get
            Return Me.codigoLugarInscripcionGeneroField
        End Get
        Set
            Me.codigoLugarInscripcionGeneroField = value
            Me.RaisePropertyChanged("CodigoLugarInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=35)>  _
    Public Property CodigoLugarMatrimonio() As String
        Get
            Return Me.codigoLugarMatrimonioField
        End Get
        Set
            Me.codigoLugarMatrimonioField = value
            Me.RaisePropertyChanged("CodigoLugarMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=36)>  _
    Public Property CodigoLugarNacimiento() As String
        Get
            Return Me.codigoLugarNacimientoField
        End Get
        Set
            Me.codigoLugarNacimientoField = value
            Me.RaisePropertyChanged("CodigoLugarNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' The citizen's nationality code is followed at Orders 38 and 39 by the mother's and father's
    ''' codes. All three are plain strings, and the matching text names live at Orders 92 to 94.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=37)>  _
    Public Property CodigoNacionalidad() As String
        Get
            Return Me.codigoNacionalidadField
        End Get
        Set
            Me.codigoNacionalidadField = value
            Me.RaisePropertyChanged("CodigoNacionalidad")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=38)>  _
    Public Property CodigoNacionalidadMadre() As String
        Get
            Return Me.codigoNacionalidadMadreField
        End Get
        Set
            Me.codigoNacionalidadMadreField = value
            Me.RaisePropertyChanged("CodigoNacionalidadMadre")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=39)>  _
    Public Property CodigoNacionalidadPadre() As String
        Get
            Return Me.codigoNacionalidadPadreField
        End Get
        Set
            Me.codigoNacionalidadPadreField = value
            Me.RaisePropertyChanged("CodigoNacionalidadPadre")
        End Set
    End Property
    
    ''' <summary>
    ''' The seven CodigoPais properties run from Order 40 through 46, one per place family. None
    ''' validates or normalizes the code it stores.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=40)>  _
    Public Property CodigoPaisDomicilio() As String
        Get
            Return Me.codigoPaisDomicilioField
        End Get
        Set
            Me.codigoPaisDomicilioField = value
            Me.RaisePropertyChanged("CodigoPaisDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=41)>  _
    Public Property CodigoPaisFallecimiento() As String
        Get
            Return Me.codigoPaisFallecimientoField
        End Get
        Set
            Me.codigoPaisFallecimientoField = value
            Me.RaisePropertyChanged("CodigoPaisFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=42)>  _
    Public Property CodigoPaisInscripcion() As String
        Get
            Return Me.codigoPaisInscripcionField
        End Get
        Set
            Me.codigoPaisInscripcionField = value
            Me.RaisePropertyChanged("CodigoPaisInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=43)>  _
    Public Property CodigoPaisInscripcionDefuncion() As String
        Get
            Return Me.codigoPaisInscripcionDefuncionField
        End Get
        Set
            Me.codigoPaisInscripcionDefuncionField = value
            Me.RaisePropertyChanged("CodigoPaisInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=44)>  _
    Public Property CodigoPaisInscripcionGenero() As String
        Get
            Return Me.codigoPaisInscripcionGeneroField
        End Get
        Set
            Me.codigoPaisInscripcionGeneroField = value
            Me.RaisePropertyChanged("CodigoPaisInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=45)>  _
    Public Property CodigoPaisMatrimonio() As String
        Get
            Return Me.codigoPaisMatrimonioField
        End Get
        Set
            Me.codigoPaisMatrimonioField = value
            Me.RaisePropertyChanged("CodigoPaisMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=46)>  _
    Public Property CodigoPaisNacimiento() As String
        Get
            Return Me.codigoPaisNacimientoField
        End Get
        Set
            Me.codigoPaisNacimientoField = value
            Me.RaisePropertyChanged("CodigoPaisNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' The parish code properties occupy Orders 47 through 53. Like every code here, an absent
    ''' element leaves the property Nothing, and an empty element yields an empty string.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=47)>  _
    Public Property CodigoParroquiaDomicilio() As String
        Get
            Return Me.codigoParroquiaDomicilioField
        End Get
        Set
            Me.codigoParroquiaDomicilioField = value
            Me.RaisePropertyChanged("CodigoParroquiaDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=48)>  _
    Public Property CodigoParroquiaFallecimiento() As String
        Get
            Return Me.codigoParroquiaFallecimientoField
        End Get
        Set
            Me.codigoParroquiaFallecimientoField = value
            Me.RaisePropertyChanged("CodigoParroquiaFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=49)>  _
    Public Property CodigoParroquiaInscripcion() As String
        Get
            Return Me.codigoParroquiaInscripcionField
        End Get
        Set
            Me.codigoParroquiaInscripcionField = value
            Me.RaisePropertyChanged("CodigoParroquiaInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=50)>  _
    Public Property CodigoParroquiaInscripcionDefuncion() As String
        Get
            Return Me.codigoParroquiaInscripcionDefuncionField
        End Get
        Set
            Me.codigoParroquiaInscripcionDefuncionField = value
            Me.RaisePropertyChanged("CodigoParroquiaInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=51)>  _
    Public Property CodigoParroquiaInscripcionGenero() As String
        Get
            Return Me.codigoParroquiaInscripcionGeneroField
        End Get
        Set
            Me.codigoParroquiaInscripcionGeneroField = value
            Me.RaisePropertyChanged("CodigoParroquiaInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=52)>  _
    Public Property CodigoParroquiaMatrimonio() As String
        Get
            Return Me.codigoParroquiaMatrimonioField
        End Get
        Set
            Me.codigoParroquiaMatrimonioField = value
            Me.RaisePropertyChanged("CodigoParroquiaMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=53)>  _
    Public Property CodigoParroquiaNacimiento() As String
        Get
            Return Me.codigoParroquiaNacimientoField
        End Get
        Set
            Me.codigoParroquiaNacimientoField = value
            Me.RaisePropertyChanged("CodigoParroquiaNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' The profession code is independent of Profesion at Order 122. Updating one through its
    ''' setter raises a notification only under its own name, so a view bound to the other is not
    ''' refreshed.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=54)>  _
    Public Property CodigoProfesion() As String
        Get
            Return Me.codigoProfesionField
        End Get
        Set
            Me.codigoProfesionField = value
            Me.RaisePropertyChanged("CodigoProfesion")
        End Set
    End Property
    
    ''' <summary>
    ''' The province code properties fill Orders 55 through 61, the last group of location codes
    ''' before CodigoSexo.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=55)>  _
    Public Property CodigoProvinciaDomicilio() As String
        Get
            Return Me.codigoProvinciaDomicilioField
        End Get
        Set
            Me.codigoProvinciaDomicilioField = value
            Me.RaisePropertyChanged("CodigoProvinciaDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=56)>  _
    Public Property CodigoProvinciaFallecimiento() As String
        Get
            Return Me.codigoProvinciaFallecimientoField
        End Get
        Set
            Me.codigoProvinciaFallecimientoField = value
            Me.RaisePropertyChanged("CodigoProvinciaFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=57)>  _
    Public Property CodigoProvinciaInscripcion() As String
        Get
            Return Me.codigoProvinciaInscripcionField
        End Get
        Set
            Me.codigoProvinciaInscripcionField = value
            Me.RaisePropertyChanged("CodigoProvinciaInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=58)>  _
    Public Property CodigoProvinciaInscripcionDefuncion() As String
        Get
            Return Me.codigoProvinciaInscripcionDefuncionField
        End Get
        Set
            Me.codigoProvinciaInscripcionDefuncionField = value
            Me.RaisePropertyChanged("CodigoProvinciaInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=59)>  _
    Public Property CodigoProvinciaInscripcionGenero() As String
        Get
            Return Me.codigoProvinciaInscripcionGeneroField
        End Get
        Set
            Me.codigoProvinciaInscripcionGeneroField = value
            Me.RaisePropertyChanged("CodigoProvinciaInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=60)>  _
    Public Property CodigoProvinciaMatrimonio() As String
        Get
            Return Me.codigoProvinciaMatrimonioField
        End Get
        Set
            Me.codigoProvinciaMatrimonioField = value
            Me.RaisePropertyChanged("CodigoProvinciaMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=61)>  _
    Public Property CodigoProvinciaNacimiento() As String
        Get
            Return Me.codigoProvinciaNacimientoField
        End Get
        Set
            Me.codigoProvinciaNacimientoField = value
            Me.RaisePropertyChanged("CodigoProvinciaNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' CodigoSexo and CodigoTipoCedula (Orders 62 and 63) are the final Codigo members. After them
    ''' the sequence moves on to the Condicion elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=62)>  _
    Public Property CodigoSexo() As String
        Get
            Return Me.codigoSexoField
        End Get
        Set
            Me.codigoSexoField = value
            Me.RaisePropertyChanged("CodigoSexo")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=63)>  _
    Public Property CodigoTipoCedula() As String
        Get
            Return Me.codigoTipoCedulaField
        End Get
        Set
            Me.codigoTipoCedulaField = value
            Me.RaisePropertyChanged("CodigoTipoCedula")
        End Set
    End Property
    
    ''' <summary>
    ''' CondicionCedulado and CondicionDonante at Orders 64 and 65 carry descriptive text,
    ''' independent of their code counterparts at Orders 23 and 24.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=64)>  _
    Public Property CondicionCedulado() As String
        Get
            Return Me.condicionCeduladoField
        End Get
        Set
            Me.condicionCeduladoField = value
            Me.RaisePropertyChanged("CondicionCedulado")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=65)>  _
    Public Property CondicionDonante() As String
        Get
            Return Me.condicionDonanteField
        End Get
        Set
            Me.condicionDonanteField = value
            Me.RaisePropertyChanged("CondicionDonante")
        End Set
    End Property
    
    ''' <summary>
    ''' Conyuge is just a string, separate from NuiConyuge at Order 99; neither setter touches the
    ''' other field.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=66)>  _
    Public Property Conyuge() As String
        Get
            Return Me.conyugeField
        End Get
        Set
            Me.conyugeField = value
            Me.RaisePropertyChanged("Conyuge")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=67)>  _
    Public Property Domicilio() As String
        Get
            Return Me.domicilioField
        End Get
        Set
            Me.domicilioField = value
            Me.RaisePropertyChanged("Domicilio")
        End Set
    End Property
    
    ''' <summary>
    ''' The brackets escape the Visual Basic keyword Error, so the property's name, and therefore
    ''' the XML element name, is plain Error. Callers in Visual Basic must also write it as [Error].
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=68)>  _
    Public Property [Error]() As String
        Get
            Return Me.errorField
        End Get
        Set
            Me.errorField = value
            ' The event name is Error without brackets, matching the property name that binding
            ' systems see. Keeping the brackets out of this literal is what lets listeners match
            ' it.
            Me.RaisePropertyChanged("Error")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=69)>  _
    Public Property EstadoCivil() As String
        Get
            Return Me.estadoCivilField
        End Get
        Set
            Me.estadoCivilField = value
            Me.RaisePropertyChanged("EstadoCivil")
        End Set
    End Property
    
    ''' <summary>
    ''' FechaActualizacion is stored as received text. Comparing two records by this value sorts
    ''' them lexically as strings, not chronologically, unless the caller parses them first.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=70)>  _
    Public Property FechaActualizacion() As String
        Get
            Return Me.fechaActualizacionField
        End Get
        Set
            Me.fechaActualizacionField = value
            Me.RaisePropertyChanged("FechaActualizacion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=71)>  _
    Public Property FechaCedulacion() As String
        Get
            Return Me.fechaCedulacionField
        End Get
        Set
            Me.fechaCedulacionField = value
            Me.RaisePropertyChanged("FechaCedulacion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=72)>  _
    Public Property FechaFallecimiento() As String
        Get
            Return Me.fechaFallecimientoField
        End Get
        Set
            Me.fechaFallecimientoField = value
            Me.RaisePropertyChanged("FechaFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=73)>  _
    Public Property FechaInscripcionDefuncion() As String
        Get
            Return Me.fechaInscripcionDefuncionField
        End Get
        Set
            Me.fechaInscripcionDefuncionField = value
            Me.RaisePropertyChanged("FechaInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=74)>  _
    Public Property FechaInscripcionGenero() As String
        Get
            Return Me.fechaInscripcionGeneroField
        End Get
        Set
            Me.fechaInscripcionGeneroField = value
            Me.RaisePropertyChanged("FechaInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=75)>  _
    Public Property FechaInscripcionNacimiento() As String
        Get
            Return Me.fechaInscripcionNacimientoField
        End Get
        Set
            Me.fechaInscripcionNacimientoField = value
            Me.RaisePropertyChanged("FechaInscripcionNacimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=76)>  _
    Public Property FechaMatrimonio() As String
        Get
            Return Me.fechaMatrimonioField
        End Get
        Set
            Me.fechaMatrimonioField = value
            Me.RaisePropertyChanged("FechaMatrimonio")
        End Set
    End Property
    
    ''' <summary>
    ''' FechaNacimiento is kept as a string like every other Fecha member. An age computation must
    ''' parse it explicitly and must cope with Nothing when the element was missing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=77)>  _
    Public Property FechaNacimiento() As String
        Get
            Return Me.fechaNacimientoField
        End Get
        Set
            Me.fechaNacimientoField = value
            Me.RaisePropertyChanged("FechaNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' DataType base64Binary makes XmlSerializer write the bytes as base64 text and decode them on
    ''' reading. For example, a three-byte array becomes four base64 characters, and Nothing
    ''' produces no Firma element at all.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", Order:=78)>  _
    Public Property Firma() As Byte()
        Get
            ' This returns the stored array itself, so a caller that changes an element of the
            ' returned array changes this object's data, and no PropertyChanged event is raised.
            ' Only assigning a new array through the setter notifies.
            Return Me.firmaField
        End Get
        Set
            Me.firmaField = value
            Me.RaisePropertyChanged("Firma")
        End Set
    End Property
    
    ''' <summary>
    ''' FirmaElectronica is a string at Order 79 and is unrelated in code to the Firma bytes at
    ''' Order 78. The two are serialized as separate sibling elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=79)>  _
    Public Property FirmaElectronica() As String
        Get
            Return Me.firmaElectronicaField
        End Get
        Set
            Me.firmaElectronicaField = value
            Me.RaisePropertyChanged("FirmaElectronica")
        End Set
    End Property
    
    ''' <summary>
    ''' This is the second base64 binary element, handled the same way as Firma. Large values travel
    ''' inline as text inside the XML document, so the serialized size grows by about four
    ''' characters per three bytes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="base64Binary", Order:=80)>  _
    Public Property Fotografia() As Byte()
        Get
            Return Me.fotografiaField
        End Get
        Set
            ' The assigned array is kept by reference, so a caller that later reuses or clears its
            ' own buffer changes what this property returns.
            Me.fotografiaField = value
            Me.RaisePropertyChanged("Fotografia")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=81)>  _
    Public Property Genero() As String
        Get
            Return Me.generoField
        End Get
        Set
            Me.generoField = value
            Me.RaisePropertyChanged("Genero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=82)>  _
    Public Property GrupoEtnico() As String
        Get
            Return Me.grupoEtnicoField
        End Get
        Set
            Me.grupoEtnicoField = value
            Me.RaisePropertyChanged("GrupoEtnico")
        End Set
    End Property
    
    ''' <summary>
    ''' IndividualDactilar is an ordinary string; this class does not interpret or check its
    ''' content.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=83)>  _
    Public Property IndividualDactilar() As String
        Get
            Return Me.individualDactilarField
        End Get
        Set
            Me.individualDactilarField = value
            Me.RaisePropertyChanged("IndividualDactilar")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=84)>  _
    Public Property Instruccion() As String
        Get
            Return Me.instruccionField
        End Get
        Set
            Me.instruccionField = value
            Me.RaisePropertyChanged("Instruccion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=85)>  _
    Public Property LugarDefuncion() As String
        Get
            Return Me.lugarDefuncionField
        End Get
        Set
            Me.lugarDefuncionField = value
            Me.RaisePropertyChanged("LugarDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=86)>  _
    Public Property LugarFallecimiento() As String
        Get
            Return Me.lugarFallecimientoField
        End Get
        Set
            Me.lugarFallecimientoField = value
            Me.RaisePropertyChanged("LugarFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=87)>  _
    Public Property LugarInscripcion() As String
        Get
            Return Me.lugarInscripcionField
        End Get
        Set
            Me.lugarInscripcionField = value
            Me.RaisePropertyChanged("LugarInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=88)>  _
    Public Property LugarInscripcionGenero() As String
        Get
            Return Me.lugarInscripcionGeneroField
        End Get
        Set
            Me.lugarInscripcionGeneroField = value
            Me.RaisePropertyChanged("LugarInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=89)>  _
    Public Property LugarMatrimonio() As String
        Get
            Return Me.lugarMatrimonioField
        End Get
        Set
            Me.lugarMatrimonioField = value
            Me.RaisePropertyChanged("LugarMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=90)>  _
    Public Property LugarNacimiento() As String
        Get
            Return Me.lugarNacimientoField
        End Get
        Set
            Me.lugarNacimientoField = value
            Me.RaisePropertyChanged("LugarNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' NUI sits at Order 91, before Nacionalidad at 92, because an uppercase U sorts before a
    ''' lowercase a in an ordinal comparison. Any inserted member must respect that same
    ''' case-sensitive ordering to keep the sequence consistent.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=91)>  _
    Public Property NUI() As String
        Get
            Return Me.nUIField
        End Get
        Set
            Me.nUIField = value
            ' Binding listeners must subscribe to the exact name NUI; a handler checking for Nui
            ' would never match, because the string comparison is case sensitive.
            Me.RaisePropertyChanged("NUI")
        End Set
    End Property
    
    ''' <summary>
    ''' Nacionalidad is separate from CodigoNacionalidad at Order 37; each keeps whatever the XML
    ''' supplied.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=92)>  _
    Public Property Nacionalidad() As String
        Get
            Return Me.nacionalidadField
        End Get
        Set
            Me.nacionalidadField = value
            Me.RaisePropertyChanged("Nacionalidad")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=93)>  _
    Public Property NacionalidadMadre() As String
        Get
            Return Me.nacionalidadMadreField
        End Get
        Set
            Me.nacionalidadMadreField = value
            Me.RaisePropertyChanged("NacionalidadMadre")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=94)>  _
    Public Property NacionalidadPadre() As String
        Get
            Return Me.nacionalidadPadreField
        End Get
        Set
            Me.nacionalidadPadreField = value
            Me.RaisePropertyChanged("NacionalidadPadre")
        End Set
    End Property
    
    ''' <summary>
    ''' Nombre at Order 95 and Nombres at Order 98 are different elements with different fields.
    ''' Code that reads one expecting the other gets Nothing or an unrelated value.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=95)>  _
    Public Property Nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set
            Me.nombreField = value
            Me.RaisePropertyChanged("Nombre")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=96)>  _
    Public Property NombreMadre() As String
        Get
            Return Me.nombreMadreField
        End Get
        Set
            Me.nombreMadreField = value
            Me.RaisePropertyChanged("NombreMadre")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=97)>  _
    Public Property NombrePadre() As String
        Get
            Return Me.nombrePadreField
        End Get
        Set
            Me.nombrePadreField = value
            Me.RaisePropertyChanged("NombrePadre")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=98)>  _
    Public Property Nombres() As String
        Get
            Return Me.nombresField
        End Get
        Set
            Me.nombresField = value
            Me.RaisePropertyChanged("Nombres")
        End Set
    End Property
    
    ''' <summary>
    ''' The three Nui properties at Orders 99 to 101 hold the spouse's, mother's and father's
    ''' identifiers as plain strings. No link or lookup to another ciudadano object exists in this
    ''' class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=99)>  _
    Public Property NuiConyuge() As String
        Get
            Return Me.nuiConyugeField
        End Get
        Set
            Me.nuiConyugeField = value
            Me.RaisePropertyChanged("NuiConyuge")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=100)>  _
    Public Property NuiMadre() As String
        Get
            Return Me.nuiMadreField
        End Get
        Set
            Me.nuiMadreField = value
            Me.RaisePropertyChanged("NuiMadre")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=101)>  _
    Public Property NuiPadre() As String
        Get
            Return Me.nuiPadreField
        End Get
        Set
            Me.nuiPadreField = value
            Me.RaisePropertyChanged("NuiPadre")
        End Set
    End Property
    
    ''' <summary>
    ''' The house number is a string, so values with letters or separators survive unchanged. No
    ''' numeric conversion happens here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=102)>  _
    Public Property NumeroCasa() As String
        Get
            Return Me.numeroCasaField
        End Get
        Set
            Me.numeroCasaField = value
            Me.RaisePropertyChanged("NumeroCasa")
        End Set
    End Property
    
    ''' <summary>
    ''' Observacion and ObservacionInstitucion at Orders 103 and 104 are free-text fields with no
    ''' length limit in this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=103)>  _
    Public Property Observacion() As String
        Get
            Return Me.observacionField
        End Get
        Set
            Me.observacionField = value
            Me.RaisePropertyChanged("Observacion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=104)>  _
    Public Property ObservacionInstitucion() As String
        Get
            Return Me.observacionInstitucionField
        End Get
        Set
            Me.observacionInstitucionField = value
            Me.RaisePropertyChanged("ObservacionInstitucion")
        End Set
    End Property
    
    ''' <summary>
    ''' Pagina, PaginaDefuncion and PaginaMatrimonio at Orders 105 to 107 pair in name with the Tomo
    ''' properties near the end of the sequence. The code does not enforce that pairing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=105)>  _
    Public Property Pagina() As String
        Get
            Return Me.paginaField
        End Get
        Set
            Me.paginaField = value
            Me.RaisePropertyChanged("Pagina")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=106)>  _
    Public Property PaginaDefuncion() As String
        Get
            Return Me.paginaDefuncionField
        End Get
        Set
            Me.paginaDefuncionField = value
            Me.RaisePropertyChanged("PaginaDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=107)>  _
    Public Property PaginaMatrimonio() As String
        Get
            Return Me.paginaMatrimonioField
        End Get
        Set
            Me.paginaMatrimonioField = value
            Me.RaisePropertyChanged("PaginaMatrimonio")
        End Set
    End Property
    
    ''' <summary>
    ''' The country name properties run from Order 108 through 114, mirroring the CodigoPais group
    ''' at 40 through 46 without being linked to it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=108)>  _
    Public Property PaisDomicilio() As String
        Get
            Return Me.paisDomicilioField
        End Get
        Set
            Me.paisDomicilioField = value
            Me.RaisePropertyChanged("PaisDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=109)>  _
    Public Property PaisFallecimiento() As String
        Get
            Return Me.paisFallecimientoField
        End Get
        Set
            Me.paisFallecimientoField = value
            Me.RaisePropertyChanged("PaisFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=110)>  _
    Public Property PaisInscripcion() As String
        Get
            Return Me.paisInscripcionField
        End Get
        Set
            Me.paisInscripcionField = value
            Me.RaisePropertyChanged("PaisInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=111)>  _
    Public Property PaisInscripcionDefuncion() As String
        Get
            Return Me.paisInscripcionDefuncionField
        End Get
        Set
            Me.paisInscripcionDefuncionField = value
            Me.RaisePropertyChanged("PaisInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=112)>  _
    Public Property PaisInscripcionGenero() As String
        Get
            Return Me.paisInscripcionGeneroField
        End Get
        Set
            Me.paisInscripcionGeneroField = value
            Me.RaisePropertyChanged("PaisInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=113)>  _
    Public Property PaisMatrimonio() As String
        Get
            Return Me.paisMatrimonioField
        End Get
        Set
            Me.paisMatrimonioField = value
            Me.RaisePropertyChanged("PaisMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=114)>  _
    Public Property PaisNacimiento() As String
        Get
            Return Me.paisNacimientoField
        End Get
        Set
            Me.paisNacimientoField = value
            Me.RaisePropertyChanged("PaisNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' The parish name properties at Orders 115 through 121 mirror the parish codes at 47 through
    ''' 53, as independent strings.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=115)>  _
    Public Property ParroquiaDomicilio() As String
        Get
            Return Me.parroquiaDomicilioField
        End Get
        Set
            Me.parroquiaDomicilioField = value
            Me.RaisePropertyChanged("ParroquiaDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=116)>  _
    Public Property ParroquiaFallecimiento() As String
        Get
            Return Me.parroquiaFallecimientoField
        End Get
        Set
            Me.parroquiaFallecimientoField = value
            Me.RaisePropertyChanged("ParroquiaFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=117)>  _
    Public Property ParroquiaInscripcion() As String
        Get
            Return Me.parroquiaInscripcionField
        End Get
        Set
            Me.parroquiaInscripcionField = value
            Me.RaisePropertyChanged("ParroquiaInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=118)>  _
    Public Property ParroquiaInscripcionDefuncion() As String
        Get
            Return Me.parroquiaInscripcionDefuncionField
        End Get
        Set
            Me.parroquiaInscripcionDefuncionField = value
            Me.RaisePropertyChanged("ParroquiaInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=119)>  _
    Public Property ParroquiaInscripcionGenero() As String
        Get
            Return Me.parroquiaInscripcionGeneroField
        End Get
        Set
            Me.parroquiaInscripcionGeneroField = value
            Me.RaisePropertyChanged("ParroquiaInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=120)>  _
    Public Property ParroquiaMatrimonio() As String
        Get
            Return Me.parroquiaMatrimonioField
        End Get
        Set
            Me.parroquiaMatrimonioField = value
            Me.RaisePropertyChanged("ParroquiaMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=121)>  _
    Public Property ParroquiaNacimiento() As String
        Get
            Return Me.parroquiaNacimientoField
        End Get
        Set
            Me.parroquiaNacimientoField = value
            Me.RaisePropertyChanged("ParroquiaNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' Profesion at Order 122 is the text partner of CodigoProfesion at Order 54; assigning either
    ''' leaves the other unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=122)>  _
    Public Property Profesion() As String
        Get
            Return Me.profesionField
        End Get
        Set
            Me.profesionField = value
            Me.RaisePropertyChanged("Profesion")
        End Set
    End Property
    
    ''' <summary>
    ''' The province name properties fill Orders 123 through 129, the last place family in the
    ''' sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=123)>  _
    Public Property ProvinciaDomicilio() As String
        Get
            Return Me.provinciaDomicilioField
        End Get
        Set
            Me.provinciaDomicilioField = value
            Me.RaisePropertyChanged("ProvinciaDomicilio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=124)>  _
    Public Property ProvinciaFallecimiento() As String
        Get
            Return Me.provinciaFallecimientoField
        End Get
        Set
            Me.provinciaFallecimientoField = value
            Me.RaisePropertyChanged("ProvinciaFallecimiento")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=125)>  _
    Public Property ProvinciaInscripcion() As String
        Get
            Return Me.provinciaInscripcionField
        End Get
        Set
            Me.provinciaInscripcionField = value
            Me.RaisePropertyChanged("ProvinciaInscripcion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=126)>  _
    Public Property ProvinciaInscripcionDefuncion() As String
        Get
            Return Me.provinciaInscripcionDefuncionField
        End Get
        Set
            Me.provinciaInscripcionDefuncionField = value
            Me.RaisePropertyChanged("ProvinciaInscripcionDefuncion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=127)>  _
    Public Property ProvinciaInscripcionGenero() As String
        Get
            Return Me.provinciaInscripcionGeneroField
        End Get
        Set
            Me.provinciaInscripcionGeneroField = value
            Me.RaisePropertyChanged("ProvinciaInscripcionGenero")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=128)>  _
    Public Property ProvinciaMatrimonio() As String
        Get
            Return Me.provinciaMatrimonioField
        End Get
        Set
            Me.provinciaMatrimonioField = value
            Me.RaisePropertyChanged("ProvinciaMatrimonio")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=129)>  _
    Public Property ProvinciaNacimiento() As String
        Get
            Return Me.provinciaNacimientoField
        End Get
        Set
            Me.provinciaNacimientoField = value
            Me.RaisePropertyChanged("ProvinciaNacimiento")
        End Set
    End Property
    
    ''' <summary>
    ''' Sexo at Order 130 is independent of Genero at Order 81 and of both related code properties.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=130)>  _
    Public Property Sexo() As String
        Get
            Return Me.sexoField
        End Get
        Set
            Me.sexoField = value
            Me.RaisePropertyChanged("Sexo")
        End Set
    End Property
    
    ''' <summary>
    ''' TipoCedula is the text counterpart of CodigoTipoCedula at Order 63, again with no code
    ''' linking them.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=131)>  _
    Public Property TipoCedula() As String
        Get
            Return Me.tipoCedulaField
        End Get
        Set
            Me.tipoCedulaField = value
            Me.RaisePropertyChanged("TipoCedula")
        End Set
    End Property
    
    ''' <summary>
    ''' Tomo, TomoDefuncion and TomoMatrimonio close the element sequence at Orders 132 to 134,
    ''' after which no other serialized member exists in the class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=132)>  _
    Public Property Tomo() As String
        Get
            Return Me.tomoField
        End Get
        Set
            Me.tomoField = value
            Me.RaisePropertyChanged("Tomo")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=133)>  _
    Public Property TomoDefuncion() As String
        Get
            Return Me.tomoDefuncionField
        End Get
        Set
            Me.tomoDefuncionField = value
            Me.RaisePropertyChanged("TomoDefuncion")
        End Set
    End Property
    
    ''' <summary>
    ''' Order 134 is the highest value, so TomoMatrimonio is always the last element written when it
    ''' is set. A new member appended after it would take Order 135.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=134)>  _
    Public Property TomoMatrimonio() As String
        Get
            Return Me.tomoMatrimonioField
        End Get
        Set
            Me.tomoMatrimonioField = value
            Me.RaisePropertyChanged("TomoMatrimonio")
        End Set
    End Property
    
    ''' <summary>
    ''' The event field is the only non-data member that other objects attach to. XmlSerializer does
    ''' not serialize events, so handlers must be attached again to each deserialized instance.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Every setter funnels through this method, which makes it the single place to change how
    ''' notifications are raised. Being Protected, it can be called by derived classes, for example
    ''' to announce a change made directly to a byte array's contents.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        ' RaiseEvent does nothing when no handler is attached, so setters work normally on objects
        ' nobody listens to. Handlers run synchronously on the setting thread in subscription
        ' order, and an exception in a handler propagates back out of the property setter after
        ' the field has already changed.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

' Holds one product record as properties, with a nested class of string constants naming the
' column behind each property. Unlike the property names, many column names differ: Id maps to
' "NUM_DOC" and Price to "ValorUnitario". Code reading or writing rows should therefore look
' columns up through these constants rather than through the property names. The first seven
' values sit in protected fields with explicit defaults, and the rest are auto-properties. No
' setter checks or converts its input.
Namespace eBOOK.EntityObjects.DefaultBooks
Public Class CLS_ProductInfo


#Region "Constructors"

    ''' <summary>
    ''' The body is empty, so a new instance's starting values come only from the field and property
    ''' initializers below.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#Region "Constantes"
    ''' <summary>
    ''' Each constant is named after a property and holds its column name. For example,
    ''' MonetaryStock resolves to "Exis_TeorC", so a reader that used "MonetaryStock" as a column
    ''' name would not match.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const Code As String = "Clave"
        Public Const Name As String = "Descripcion"
        Public Const Description As String = "DescripcionLarga"
        Public Const CategoryId As String = "IdCategoria"
        Public Const Price As String = "ValorUnitario"
        Public Const Taxes As String = "Impuesto"
        Public Const CurrencyId As String = "IdMoneda"
        Public Const BarCode As String = "CodigoProducto"
        Public Const MeasureUnit As String = "Medida"
        Public Const AccountNumber As String = "CveCtaContable"
        Public Const PackingUnit As String = "Empaque"
        Public Const Group1 As String = "Agrupacion1"
        Public Const Group2 As String = "Agrupacion2"
        Public Const PackingQuantity As String = "CanEmp"
        Public Const MeasureUnitQuantity As String = "CanUM"
        Public Const MinimumQuantity As String = "CantidadMinima"
        Public Const MaximumQuantity As String = "CantidadMaxima"
        Public Const Price2 As String = "PrecioDeVenta2"
        Public Const Price3 As String = "PrecioDeVenta3"
        Public Const Price4 As String = "PrecioDeVenta4"
        Public Const Weight As String = "Peso"
        Public Const ApplicableTaxes As String = "Impuestos"
        ''' <summary>
        ''' This constant and impuesto_multid below differ in spelling and each has its own
        ''' property, so map them separately.
        ''' </summary>
        Public Const ApplicableTaxesMultId As String = "Impuestos_multid"
        Public Const MonetaryStock As String = "Exis_TeorC"
        Public Const QuantityStock As String = "Exis_TeorU"
        Public Const LastEntryPrice As String = "Ult_Prec"
        Public Const LastEntryDate As String = "fha_ent"
        Public Const LastOutputPrice As String = "Ult_Prsa"
        Public Const LastOutputDate As String = "fhaSal"
        Public Const FactorConversion As String = "factor_con"
        Public Const ClaveIngrediente As String = "Cve_Ingred"
        Public Const RazonSocialProveedor As String = "RazonSocialProveedor"
        Public Const RFCProveedor As String = "RFCProveedor"
        Public Const PrecioMinimo As String = "PrecioMinimo"
        Public Const PrecioMaximo As String = "PrecioMaximo"
        Public Const IEPS As String = "IEPS"
        Public Const AfectaExistencia As String = "AfectaExistencia"
        Public Const AgrupadorSAT As String = "AgrupadorSAT"
        Public Const ClaveProdServ As String = "ClaveProdServ"
        Public Const ClaveUnidad As String = "ClaveUnidad"
        Public Const Descuento As String = "Descuento"
        Public Const ValidaCtaContable As String = "ValidaCtaContable"
        Public Const CostoFijo As String = "CostoFijo"
        Public Const CuentaCompaq As String = "CuentaCompaq"
        Public Const Esrecurrente As String = "Esrecurrente"
        Public Const impuesto_multid As String = "impuesto_multid"
        ''' <summary>
        ''' The value "ObjetoImp" is shorter than the property name ObjetoImpuesto.
        ''' </summary>
        Public Const ObjetoImpuesto As String = "ObjetoImp"
    End Class
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' These backing fields are Protected, so a subclass can change them directly without going
    ''' through the property setters.
    ''' </summary>
    Protected m_Id As Long
    ''' <summary>
    ''' Code, Name and Description start as String.Empty, so they read as "" on a new instance.
    ''' Auto-property strings such as BarCode start as Nothing instead.
    ''' </summary>
    Protected m_Code As String = String.Empty
    Protected m_Name As String = String.Empty
    Protected m_Description As String = String.Empty
    ''' <summary>
    ''' A new instance reports CategoryId as -1, not 0, until it is set.
    ''' </summary>
    Protected m_CategoryId As Integer = -1
    Protected m_Price As Decimal = 0
    ''' <summary>
    ''' m_Id and m_Tax have no initializer, so they start at 0.
    ''' </summary>
    Protected m_Tax As Decimal

    ''' <summary>
    ''' These two properties are not backed by protected fields, so subclasses reach them only
    ''' through the properties.
    ''' </summary>
    Public Property RFCProveedor As String
    Public Property RazonSocialProveedor As String
    Public Property Id() As Long
        Get
            Return Me.m_Id
        End Get
        Set(ByVal value As Long)
            Me.m_Id = value
        End Set
    End Property
    Public Property Code() As String
        Get
            Return Me.m_Code
        End Get
        Set(ByVal value As String)
            Me.m_Code = value
        End Set
    End Property


    Public Property Name() As String

        Get
            Return Me.m_Name
        End Get
        Set(ByVal value As String)
            Me.m_Name = value

        End Set

    End Property
    Public Property Description() As String
        Get
            Return Me.m_Description
        End Get
        Set(ByVal value As String)
            Me.m_Description = value
        End Set
    End Property
    Public Property CategoryId() As Integer
        Get
            Return Me.m_CategoryId
        End Get
        Set(ByVal value As Integer)
            Me.m_CategoryId = value
        End Set
    End Property
    Public Property Price() As Decimal
        Get
            Return Me.m_Price
        End Get
        Set(ByVal value As Decimal)
            Me.m_Price = value
        End Set
    End Property
    Public Property Tax() As Decimal
        Get
            Return Me.m_Tax
        End Get
        Set(ByVal value As Decimal)
            Me.m_Tax = value
        End Set
    End Property
    ''' <summary>
    ''' CurrencyId is the only auto-property with an initializer, so a new product reads 1 here, not
    ''' 0.
    ''' </summary>
    Public Property CurrencyId As Integer = 1
    Public Property BarCode As String
    Public Property MeasureUnit As String
    Public Property AccountNumber As String
    Public Property PackingUnit As String
    Public Property Group1 As String
    Public Property Group2 As String
    ''' <summary>
    ''' Quantities and weight are Double while the prices are Decimal. PrecioMinimo and PrecioMaximo
    ''' are Double too, so comparing them with Price converts Price to Double.
    ''' </summary>
    Public Property PackingQuantity As Double
    Public Property MeasureUnitQuantity As Double
    Public Property MinimumQuantity As Double
    Public Property MaximumQuantity As Double
    Public Property Price2 As Decimal
    Public Property Price3 As Decimal
    Public Property Price4 As Decimal
    Public Property Weight As Double
    Public Property ApplicableTaxes As String
    Public Property ApplicableTaxesMultId As Integer
    Public Property MonetaryStock As Decimal
    Public Property QuantityStock As Double
    Public Property LastEntryPrice As Decimal
    ''' <summary>
    ''' Unset dates hold the Date type's default, Date.MinValue, not Nothing.
    ''' </summary>
    Public Property LastEntryDate As Date
    Public Property LastOutputPrice As Decimal
    Public Property LastOutputDate As Date
    Public Property FactorConversion As String
    Public Property ClaveIngrediente As String
    Public Property PrecioMinimo As Double
    Public Property PrecioMaximo As Double
    Public Property IEPS As Double
    Public Property AfectaExistencia As String
    Public Property ClaveProdServ As String
    Public Property ClaveUnidad As String
    ''' <summary>
    ''' Descuento is a String, so it has to be parsed before any arithmetic.
    ''' </summary>
    Public Property Descuento As String
    Public Property AgrupadorSAT As String
    Public Property ValidaCtaContable As Integer
    Public Property CostoFijo As Integer
    Public Property CuentaCompaq As Integer
    ''' <summary>
    ''' Esrecurrente starts as False on a new instance.
    ''' </summary>
    Public Property Esrecurrente As Boolean
    Public Property impuesto_multid As Integer
    ''' <summary>
    ''' Like the other String auto-properties, ObjetoImpuesto is Nothing until it is assigned.
    ''' </summary>
    Public Property ObjetoImpuesto As String

#End Region



End Class
End Namespace

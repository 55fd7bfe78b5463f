' A client or supplier record, with identity, tax, address, contact, accounting and payment
' fields, used purely as a data holder. Most string properties start as String.Empty, so reading
' them on a fresh instance gives an empty string rather than Nothing. The strings declared without
' an initializer stay Nothing, apart from NumCtaPago, which the constructor sets. The nested
' FieldName class supplies string keys matching the properties, and eRFCType classifies the RFC as
' national or foreign.
Namespace eBOOK.EntityObjects.DefaultBooks

	Public Class CLS_ClientInfo
		''' <summary>
		''' Integer properties such as this one default to 0 on a new instance, so a zero Id cannot
		''' be told apart from one never assigned.
		''' </summary>
		Public Property Id As Integer
		Public Property Clave As String = String.Empty
		Public Property RFC As String = String.Empty
		Public Property NombreComercial As String = String.Empty
		Public Property RazonSocial As String = String.Empty
		Public Property Calle As String = String.Empty
		Public Property CodigoPostal As String = String.Empty
		Public Property NoExterior As String = String.Empty
		Public Property NoInterior As String = String.Empty
		Public Property Referencia As String = String.Empty
		Public Property Colonia As String = String.Empty
		Public Property Localidad As String = String.Empty
		Public Property Municipio As String = String.Empty
		Public Property Estado As String = String.Empty
		Public Property Pais As String = String.Empty
		Public Property Web As String = String.Empty
		''' <summary>
		''' Unlike the strings above it, Observaciones has no initializer and is Nothing until set,
		''' so callers must handle a null value here.
		''' </summary>
		Public Property Observaciones As String
		Public Property IdEstado As Integer
		''' <summary>
		''' FieldName has no EmpresaPadre constant; its list instead contains a ParentId key, and no
		''' property carries that name.
		''' </summary>
		Public Property EmpresaPadre As Integer
		Public Property IsActive As Boolean
		''' <summary>
		''' An enum property starts at its zero value, so a new instance reports National until this
		''' is assigned.
		''' </summary>
		Public Property RFCType As eRFCType
		Public Property CoreBusinessId As Integer
		Public Property ExecutiveId As Integer
		Public Property MarketSegmentId As Integer
		Public Property Email As String = String.Empty
		Public Property StatusId As Integer
		Public Property DiasCredito As Integer
		Public Property Telefono As String = String.Empty
		Public Property Fax As String = String.Empty
		Public Property IdPais As Integer
		Public Property Telefono2 As String = String.Empty
		Public Property ControlInterno As String = String.Empty
		Public Property DescDepartamento As String = String.Empty
		Public Property Departamento As String = String.Empty
		Public Property DescCtaContable As String = String.Empty
		Public Property ClaveCliente As String = String.Empty
		Public Property ClaveProveedor As String = String.Empty
		Public Property CveCtaContable As String = String.Empty
		Public Property CveCtaContableExtra As String = String.Empty
		Public Property CveDeptoContableExtra As String = String.Empty
		Public Property cxpFormaPago As String = String.Empty
		Public Property CtaDestSAT As String = String.Empty
		Public Property BancoDestNalSAT As String = String.Empty
		Public Property BancoDestExtranjeroSAT As String = String.Empty
		''' <summary>
		''' From here to the end, the string properties have no initializer and start as Nothing.
		''' The exception is NumCtaPago, which the constructor sets to String.Empty.
		''' </summary>
		Public Property ResidenciaFiscal As String
		Public Property NumRegIdTrib As String
		Public Property UsoCFDI As String
		Public Property NumCtaPago As String
		Public Property AgrupadorSAT As String
		Public Property ValidaCtaContable As Integer
		Public Property Grupo As String
		Public Property CveFlujoPagosClientes As String
		Public Property CveFlujoPagosProv As String
		Public Property ValInterna As String
		Public Property CveEjecutivo As String
		Public Property RegimenFiscalReceptor As String

		''' <summary>
		''' This is the only constructor logic. It gives NumCtaPago the same empty-string start the
		''' earlier properties get through initializers.
		''' </summary>
		Public Sub New()
			NumCtaPago = String.Empty
		End Sub

		''' <summary>
		''' These are compile-time string constants, each named after a property. Most values equal
		''' the property name, but a few differ, so look up the constant rather than writing the
		''' property name as a literal key. Changing a value alters the key only and never the
		''' property.
		''' </summary>
		Public Class FieldName
			''' <summary>
			''' Id is keyed as "num_doc", not "Id".
			''' </summary>
			Public Const Id As String = "num_doc"
			Public Const Clave As String = "Clave"
			Public Const RFC As String = "RFC"
			Public Const NombreComercial As String = "NombreComercial"
			Public Const RazonSocial As String = "RazonSocial"
			Public Const Calle As String = "Calle"
			Public Const NoExterior As String = "NoExterior"
			Public Const NoInterior As String = "NoInterior"
			Public Const Referencia As String = "Referencia"
			Public Const Colonia As String = "Colonia"
			Public Const Localidad As String = "Localidad"
			Public Const Municipio As String = "Municipio"
			Public Const Estado As String = "Estado"
			Public Const Pais As String = "Pais"
			Public Const Telefono As String = "Telefono"
			Public Const Telefono2 As String = "Telefono2"
			Public Const Fax As String = "Fax"
			Public Const Web As String = "Web"
			Public Const Observaciones As String = "Observaciones"
			Public Const IdPais As String = "IdPais"
			Public Const IdEstado As String = "IdEstado"
			Public Const CodigoPostal As String = "CodigoPostal"
			Public Const ParentId As String = "ParentId"
			Public Const IsActive As String = "IsActive"
			Public Const RFCType As String = "RFCType"
			Public Const CoreBusinessId As String = "CoreBusinessId"
			Public Const ExecutiveId As String = "ExecutiveId"
			Public Const MarketSegmentId As String = "MarketSegmentId"
			Public Const Email As String = "Email"
			Public Const StatusId As String = "StatusId"
			''' <summary>
			''' ControlInterno is keyed as "RefCliente", not by its own name.
			''' </summary>
			Public Const ControlInterno As String = "RefCliente"
			Public Const DiasCredito As String = "DiasCredito"
			Public Const DescDepartamento As String = "DescDepartamento"
			Public Const Departamento As String = "Departamento"
			Public Const DescCtaContable As String = "DescCtaContable"
			Public Const ClaveCliente As String = "ClaveCliente"
			Public Const ClaveProveedor As String = "ClaveProveedor"
			Public Const CveCtaContable As String = "CveCtaContable"
			Public Const CveCtaContableExtra As String = "CveCtaContableExtra"
			Public Const CveDeptoContableExtra As String = "CveDeptoContableExtra"
			Public Const cxpFormaPago As String = "cxpFormaPago"
			Public Const CtaDestSAT As String = "CtaDestSAT"
			Public Const BancoDestNalSAT As String = "BancoDestNalSAT"
			Public Const BancoDestExtranjeroSAT As String = "BancoDestExtranjeroSAT"
			Public Const NumCtaPago As String = "NumCtaPago"
			Public Const AgrupadorSAT As String = "AgrupadorSAT"
			Public Const Grupo As String = "Grupo"
			Public Const ResidenciaFiscal As String = "ResidenciaFiscal"
			Public Const NumRegIdTrib As String = "NumRegIdTrib"
			Public Const UsoCFDI As String = "UsoCFDI"
			Public Const ValidaCtaContable As String = "ValidaCtaContable"
			Public Const CveFlujoPagosClientes As String = "CveFlujoPagosClientes"
			Public Const CveFlujoPagosProv As String = "CveFlujoPagosProv"
			Public Const ValInterna As String = "ValInterna"
			Public Const CveEjecutivo As String = "CveEjecutivo"
			Public Const RegimenFiscalReceptor As String = "RegimenFiscalReceptor"
		End Class

		''' <summary>
		''' The numeric values are set explicitly, so 0 converts to National and 1 to Foreigner.
		''' Casting any other integer to this enum raises no error and yields a value with no name.
		''' </summary>
		Public Enum eRFCType
			National = 0
			Foreigner = 1
		End Enum

	End Class

End Namespace

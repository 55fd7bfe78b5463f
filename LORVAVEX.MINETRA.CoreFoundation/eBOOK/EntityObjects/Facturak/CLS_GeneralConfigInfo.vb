' Holds one set of general invoicing configuration as plain auto-properties, each starting from
' the default in its initializer. Nested enums give the allowed choices for several settings. The
' nested FieldName class pairs each property with a string key; most keys equal the property name,
' but Id, MostrarFhaGenerarCFD and ModoAgenciasAuto use different keys. The properties do no
' validation, so any range or consistency rule must be kept by the code that fills an instance.
Imports System.IO

Namespace eBOOK.EntityObjects.Facturak
Public Class CLS_GeneralConfigInfo
    ''' <summary>
    ''' Members take implicit values 0, 1 and 2, and TipoPagoClientes defaults to the first.
    ''' </summary>
    Public Enum eTipoClientePago
        DefaultC
        OASIS
        HoteleroGenerico
    End Enum

    ''' <summary>
    ''' Values count from zero in declaration order; idCxCProcesoDeContabilizacion keeps one of them
    ''' as a plain Integer, so reordering these members changes what an existing number means.
    ''' </summary>
    Public Enum eCxC_IdProcesoDeContabilizacion
        CxC_FacturakStandard
        CxC_AsientoAldevia
        CxC_AsientoDorlaTix
    End Enum
    Public Enum eFeedBackProcessValNet
        None
        ValidaNet_To_MsDynamicsGP
    End Enum
    ''' <summary>
    ''' Both PSECFDI and PSECFDIconsultas use this enum; members count from zero, so the first
    ''' member is also what a property of this type holds without an initializer.
    ''' </summary>
    Public Enum ePSECFDI
        Edicom
        Konesh
        Ecodex
        SolucionFactible
        ComercioDigital
        FacturaInteligente
        FactureHoy
        InvoiceOne
    End Enum
    ''' <summary>
    ''' The member names carry years in rising order, and with implicit values 0 to 5 the first
    ''' member is the class default for CFDVersion.
    ''' </summary>
    Public Enum eCFDVersion
        Version_2_CFD_2010
        Version_3_CFDI_PAC
        Version_2_2_CFD_2012
        Version_3_2_CFDI_PAC_2012
        Version_3_3_CFDI_PAC_2017
        Version_4_0_CFDI_PAC_2022
    End Enum
    ''' <summary>
    ''' This is the only enum here with explicit values; ImportProcessPrefacturas is an Integer, so
    ''' a number with no matching member, such as 5, can still be assigned.
    ''' </summary>
    Public Enum eImportProcessPrefacturas
        Ninguno = 0
        Excel = 1
        Hampton_OnQ = 2
        Micros_POS = 3
        Navision_XML = 4
    End Enum
    ''' <summary>
    ''' ImportProcessSortBy is an Integer without an initializer, so a new instance starts at 0,
    ''' which is the first member here.
    ''' </summary>
    Public Enum eImportProcessSortBy
        RFC
        RazonSocial
        AñoMes
        Año
    End Enum
    ''' <summary>
    ''' Where a key differs from its property (Id is "num_doc", MostrarFhaGenerarCFD is
    ''' "FhaGenerarCFD", ModoAgenciasAuto is "AgenciasAuto"), a lookup by property name would miss
    ''' it, so use the constant.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const CFDVersion As String = "CFDVersion"
        Public Const MostrarFhaGenerarCFD As String = "FhaGenerarCFD"
        Public Const FechaContabilizacion As String = "FechaContabilizacion"
        Public Const ModoAgenciasAuto As String = "AgenciasAuto"
        Public Const PSECFDI As String = "PSECFDI"
        Public Const CFDIEnProduccion As String = "CFDIEnProduccion"
        Public Const UserName As String = "UserName"
        Public Const Password As String = "Password"
        Public Const ImportedDirectory As String = "ImportedDirectory"
        Public Const OldDaysAllowedForImport As String = "OldDaysAllowedForImport"
        Public Const AllowImportUnauthorized As String = "AllowImportUnauthorized"
        Public Const ImportCFDIdentity As String = "ImportCFDIdentity"
        Public Const SendCFDIToMinetra As String = "SendCFDIToMinetra"
        Public Const ImportProcessPrefacturas As String = "ImportProcessPrefacturas"
        Public Const ImportInputDirectory As String = "ImportInputDirectory"
        Public Const ValidateforWebService As String = "ValidateforWebService"
        Public Const NoDecimalesCFD As String = "NoDecimalesCFD"
        Public Const IdIntegrador As String = "IdIntegrador"
        Public Const ValidateXMLforWebService As String = "ValidateXMLforWebService"
        Public Const CxCContabilizaAutomatica As String = "CxCContabilizaAutomatica"
        Public Const HideExchangeRateXML As String = "HideExchangeRateXML"
        Public Const RegimenFiscal As String = "RegimenFiscal"
        Public Const Konesh_cuenta As String = "Konesh_cuenta"
        Public Const Konesh_token As String = "Konesh_token"
        Public Const Konesh_usuario As String = "Konesh_usuario"
        Public Const Konesh_password As String = "Konesh_password"
        Public Const IdVistaFacturasFijas As String = "IdVistaFacturasFijas"
        Public Const IdGuardataProject As String = "IdGuardataProject"
        Public Const IsDigitalizadorFacturak As String = "IsDigitalizadorFacturak"
        Public Const IsDigitalizadorValidaNET As String = "IsDigitalizadorValidaNET"
        Public Const IsAutomaticSending2Guardata As String = "IsAutomaticSending2Guardata"
        Public Const ImportProcessSortBy As String = "ImportProcessSortBy"
        Public Const SavePDFInDB As String = "SavePDFInDB"
        Public Const FieldsOperation As String = "FieldsOperation"
        Public Const IsPDFRequired As String = "IsPDFRequired"
        Public Const FormatOutputName As String = "FormatOutputName"
        Public Const IsAutoSendAcuse As String = "IsAutoSendAcuse"
        Public Const SeEnviaAlGenerar As String = "SeEnviaAlGenerar"
        Public Const SeImprimeAlGenerar As String = "SeImprimeAlGenerar"
        Public Const IdProjectHistorial As String = "IdProjectHistorial"
        Public Const CierreDiarioActivo As String = "CierreDiarioActivo"
        Public Const ConservaNombreOriginal As String = "ConservaNombreOriginal"
        Public Const SeEnviaCC As String = "SeEnviaCC"
        Public Const ValInterna As String = "ValInterna"
        Public Const ValidarSoloEnSAT As String = "ValidarSoloEnSAT"
        Public Const IdSINFProject As String = "IdSINFProject"
        Public Const CuentaPagoDefault As String = "CuentaPagoDefault"
        Public Const ValListas As String = "ValListas"
        ''' <summary>
        ''' The constant name differs from the property only in letter case, and its value
        ''' "FeedBackProcess" matches the property's own spelling.
        ''' </summary>
        Public Const feedBackprocess As String = "FeedBackProcess"
        Public Const SerieNCAnticipo As String = "SerieNCAnticipo"
        Public Const AppendTaxAlways As String = "AppendTaxAlways"
        Public Const GenericPDF As String = "GenericPDF"
        Public Const idCxCProcesoDeContabilizacion As String = "idCxCProcesoDeContabilizacion"
        Public Const SeriePAGDefault As String = "SeriePAGDefault"
        Public Const TipoPagoClientes As String = "TipoPagoClientes"
        Public Const CorreosPago As String = "CorreosPago"
        Public Const PSECFDIconsultas As String = "PSECFDIconsultas"
        Public Const CuentasPropinas As String = "CuentasPropinas"
        Public Const SendingGuardataOC As String = "SendingGuardataOC"
    End Class

    Public Property Id As Integer
    ''' <summary>
    ''' Defaults to the first eCFDVersion member, value 0.
    ''' </summary>
    Public Property CFDVersion As eCFDVersion = eCFDVersion.Version_2_CFD_2010
    Public Property FechaContabilizacion As Boolean 'Antes FhaGenerarCFD
    Public Property MostrarFhaGenerarCFD As Boolean = False
    Public Property ModoAgenciasAuto As Boolean = False
    Public Property PSECFDI As ePSECFDI = ePSECFDI.Edicom
    ''' <summary>
    ''' The default is the result of Codifica_ on a literal, run for each new instance, so the
    ''' property holds that call's output rather than the literal; the same holds for Password,
    ''' IdIntegrador and the four Konesh_ properties.
    ''' </summary>
    Public Property UserName As String = LORVAVEX.EVRERA.Funciones.Codifica_("Usuario")
    Public Property Password As String = LORVAVEX.EVRERA.Funciones.Codifica_("Password")
    Public Property CFDIEnProduccion As Boolean = False
    ''' <summary>
    ''' Environment.CurrentDirectory is read when each instance is built, so the default follows the
    ''' working directory at that moment; ImportInputDirectory gets the same path, so both name one
    ''' folder unless one is changed.
    ''' </summary>
    Public Property ImportedDirectory As String = IO.Path.Combine(Environment.CurrentDirectory, "ImportXMLtoDB")
    ''' <summary>
    ''' A plain count with no check, so zero or negative values are accepted here.
    ''' </summary>
    Public Property OldDaysAllowedForImport As Integer = 30
    Public Property AllowImportUnauthorized As Boolean = False
    Public Property ImportCFDIdentity As Boolean = False
    Public Property SendCFDIToMinetra As Boolean = True
    ''' <summary>
    ''' Set from the Ninguno member, value 0, through VB's widening conversion from an enum to
    ''' Integer.
    ''' </summary>
    Public Property ImportProcessPrefacturas As Integer = eImportProcessPrefacturas.Ninguno
    Public Property ImportInputDirectory As String = IO.Path.Combine(Environment.CurrentDirectory, "ImportXMLtoDB")
    Public Property ValidateforWebService As Boolean = True
    Public Property ValidateXMLforWebService As Boolean = True
    Public Property CxCContabilizaAutomatica As Boolean = False
    ''' <summary>
    ''' Integer count of decimal places, default 2; nothing here keeps it non-negative.
    ''' </summary>
    Public Property NoDecimalesCFD As Integer = 2
    Public Property HideExchangeRateXML As Boolean = False
    Public Property IdIntegrador As String = LORVAVEX.EVRERA.Funciones.Codifica_("YOUR_KONESH_INTEGRATOR_ID")
    ''' <summary>
    ''' Like every String property in the class this one has an initializer, so the ones set to
    ''' String.Empty start empty rather than Nothing.
    ''' </summary>
    Public Property RegimenFiscal As String = String.Empty
    Public Property Konesh_cuenta As String = LORVAVEX.EVRERA.Funciones.Codifica_("YOUR_KONESH_ACCOUNT")
    Public Property Konesh_token As String = LORVAVEX.EVRERA.Funciones.Codifica_("YOUR_KONESH_TOKEN")
    Public Property Konesh_usuario As String = LORVAVEX.EVRERA.Funciones.Codifica_("YOUR_KONESH_USER")
    Public Property Konesh_password As String = LORVAVEX.EVRERA.Funciones.Codifica_("YOUR_KONESH_PASSWORD")
    ''' <summary>
    ''' Integer ids without an initializer start at 0; the same applies to IdGuardataProject,
    ''' IdProjectHistorial and IdSINFProject.
    ''' </summary>
    Public Property IdVistaFacturasFijas As Integer
    Public Property IdGuardataProject As Integer
    Public Property IsDigitalizadorFacturak As Boolean = False
    Public Property IsDigitalizadorValidaNET As Boolean = False
    Public Property IsAutomaticSending2Guardata As Boolean = False
    Public Property ImportProcessSortBy As Integer
    Public Property SavePDFInDB As Boolean = False
    Public Property FieldsOperation As String = String.Empty
    Public Property IsPDFRequired As Boolean = False
    Public Property FormatOutputName As String = String.Empty
    ''' <summary>
    ''' No initializer, so it starts False; the same holds for CierreDiarioActivo and
    ''' FechaContabilizacion.
    ''' </summary>
    Public Property IsAutoSendAcuse As Boolean
    Public Property SeEnviaAlGenerar As Boolean = False
    Public Property SeImprimeAlGenerar As Boolean = False
    Public Property CierreDiarioActivo As Boolean
    Public Property IdProjectHistorial As Integer  '' Muestra los documentos historicos de un proyecto DLL
    Public Property ConservaNombreOriginal As Boolean = False  '' conserva el nomnre original del xml al procesar facturas EMITIDAS DLL
    Public Property SeEnviaCC As Boolean = False   '' envia copia de correo
    Public Property ValInterna As String = String.Empty
    Public Property ValidarSoloEnSAT As Boolean = True '' valida las ctas
    Public Property IdSINFProject As Integer
    Public Property CuentaPagoDefault As String = String.Empty
    Public Property ValListas As String = String.Empty
    ''' <summary>
    ''' Defaults to None, value 0.
    ''' </summary>
    Public Property FeedBackProcess As eFeedBackProcessValNet = eFeedBackProcessValNet.None
    Public Property SerieNCAnticipo As String = String.Empty
    Public Property AppendTaxAlways As Boolean = True
    Public Property GenericPDF As Boolean = False
    ''' <summary>
    ''' Kept as an Integer rather than the enum, so assignments are not limited to
    ''' eCxC_IdProcesoDeContabilizacion members; the default is 0.
    ''' </summary>
    Public Property idCxCProcesoDeContabilizacion As Integer = eCxC_IdProcesoDeContabilizacion.CxC_FacturakStandard
    ''' <summary>
    ''' The only property whose default is a plain non-empty string literal.
    ''' </summary>
    Public Property SeriePAGDefault As String = "PAG"
    Public Property TipoPagoClientes As eTipoClientePago = eTipoClientePago.DefaultC
    Public Property CorreosPago As String = String.Empty
    ''' <summary>
    ''' No initializer, so it starts at 0, the first ePSECFDI member, which matches the explicit
    ''' default of PSECFDI.
    ''' </summary>
    Public Property PSECFDIconsultas As ePSECFDI
    Public Property CuentasPropinas As String = String.Empty
    Public Property SendingGuardataOC As Boolean = False
End Class
End Namespace

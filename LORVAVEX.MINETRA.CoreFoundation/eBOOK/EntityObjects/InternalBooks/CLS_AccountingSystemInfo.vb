' Groups the settings of one accounting system: its key, name and description, the ids of the
' books, catalogs, auxiliaries and financial statements it uses, and two flags. CLS_DataBaseFields
' pairs each property with a column name. Several of those column names differ from the property
' names, so code that loads or saves this object has to go through the constants rather than the
' property names.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_AccountingSystemInfo
  'Propiedades
  Public Property Id As Integer
  Public Property Clave As String
  Public Property Nombre As String
  Public Property Descripcion As String
  Public Property IdBalanzaComprobacion As Integer
  Public Property IdBalanzaComprobacionAnual As Integer
  Public Property IdCatalogoCuentas As Integer
  Public Property IdCatalogoDeptos As Integer
  Public Property IdBookPolizas As Integer
  Public Property IdBookSaldos As Integer
  Public Property IdBookPresupuestos As Integer
  Public Property IdCapturaContable As Integer
  Public Property IdPolizasPorFecha As Integer
  Public Property IdPolizasXFechaResumen As Integer
  Public Property IdAuxMensual As Integer
  Public Property IdAuxAnual As Integer
  ''' <summary>
  ''' Both flags are String properties rather than Boolean, so their meaning depends on the text
  ''' they hold.
  ''' </summary>
  Public Property EsEmpresaConsolidadora As String
  Public Property lBloquearEditarPolizas As String
  Public Property BookRelacionCuentaDepto As Integer
  ''' <summary>
  ''' From here down, the department-level ids and statement ids are String, unlike the Integer ids
  ''' above.
  ''' </summary>
  Public Property IdAuxiliarMensualDepto As String
  Public Property IdAuxiliarMensualDeptoNivel As String
  Public Property IdAuxiliarAnualDepto As String
  Public Property IdAuxiliarAnualDeptoNivel As String
  Public Property IdPolizasXFechaResumenDepto As String
  Public Property IdEstadoResultados As String
  Public Property IdEstadoResultadosxDepto As String
  Public Property IdBalanceGeneral As String

  Public Class CLS_DataBaseFields
    ''' <summary>
    ''' Id corresponds to the Num_Doc column, not to a column named Id.
    ''' </summary>
    Public Const Id As String = "Num_Doc"
    Public Const Clave As String = "Clave"
    Public Const Nombre As String = "Nombre"
    Public Const Descripcion As String = "Descripcion"
    Public Const IdBalanzaComprobacion As String = "IdBalanzaComprobacion"
    Public Const IdBalanzaComprobacionAnual As String = "IdBalanzaComprobacionAnual"
    Public Const IdCatalogoCuentas As String = "IdCatalogoCuentas"
    Public Const IdCatalogoDeptos As String = "IdCatalogoDeptos"
    Public Const IdBookPolizas As String = "IdBookPolizas"
    Public Const IdBookSaldos As String = "IdBookSaldos"
    Public Const IdBookPresupuestos As String = "IdBookPresupuestos"
    Public Const IdCapturaContable As String = "IdCapturaContable"
    Public Const IdPolizasPorFecha As String = "IdPolizasPorFecha"
    Public Const IdPolizasXFechaResumen As String = "IdPolizasXFechaResumen"
    Public Const IdAuxMensual As String = "IdAuxMensual"
    Public Const IdAuxAnual As String = "IdAuxAnual"
    ''' <summary>
    ''' This constant is named IdBookRelacionCuentaDepto for the property BookRelacionCuentaDepto,
    ''' and its column is BookRelCuentaDepto.
    ''' </summary>
    Public Const IdBookRelacionCuentaDepto As String = "BookRelCuentaDepto"
    Public Const IdAuxiliarMensualDepto As String = "IdAuxiliarMensualDepto"
    Public Const IdAuxiliarMensualDeptoNivel As String = "IdAuxiliarMensualDeptoNivel"
    Public Const IdAuxiliarAnualDepto As String = "IdAuxiliarAnualDepto"
    Public Const IdAuxiliarAnualDeptoNivel As String = "IdAuxiliarAnualDeptoNivel"
    ''' <summary>
    ''' The column name uses a lowercase x (IdPolizasxFechaResumenDepto), while the property uses an
    ''' uppercase X.
    ''' </summary>
    Public Const IdPolizasXFechaResumenDepto As String = "IdPolizasxFechaResumenDepto"
    Public Const IdEstadoResultados As String = "IdEstadoResultados"
    Public Const IdEstadoResultadosxDepto As String = "IdEstadoResultadosxDepto"
    Public Const IdBalanceGeneral As String = "IdBalanceGeneral"
    Public Const EsEmpresaConsolidadora As String = "EsEmpresaConsolidadora"
    ''' <summary>
    ''' lBloquearEditarPolizas corresponds to the column lEditarPolizas, not to a column with the
    ''' property's own name.
    ''' </summary>
    Public Const lBloquearEditarPolizas As String = "lEditarPolizas"
  End Class
End Class
End Namespace

Namespace BackgroundTask
Public Class CLS_BackgroundResponseInfo
    Public Sub New()

    End Sub

    'STATE
    'PROCESANDO...
    Public Property IsProcessing As Boolean = False

    'MENSAJE GENERAL
    Public Property MssgGral As String = ""
    'MENSAJEDETALLADO
    Public Property MssgDet As String = ""
    'MENSAJE DE ERROR
    Public Property MssgError As String = ""

    'VALORES EXTRAS QUE PUEDEN IR EN EL MENSAJE
    Public Property StrValue As String = ""
    Public Property IntValue As Integer = 0
    Public Property DoubleValue As Double = 0
    Public Property DecimalValue As Decimal = 0
    Public Property BoolValue As Boolean = False


    'VALOR DE RETORNO DE TIPO DATATABLE PARA DEVOLVER QUERYS
    Public Property TableValue As DataTable = New DataTable

    Public Enum StepSQLType
        None = 0
        Selecting = 1
        Inserting = 2
        Updating = 3
        Deleting = 4
    End Enum

    Public Property StepSQL As StepSQLType = StepSQLType.None
    ''' <summary>
    ''' No default, so it is Nothing until set.
    ''' </summary>
    Public Property StepCustom As String

    'ARMAMOS UN PAR CLAVE VALOR PARA PODER LLENAR O ESCRIBIR ALGUN CONTROL
    Public Property DictionaryPair As DictionaryEntry = New DictionaryEntry()
    ''' <summary>
    ''' Both lists start as Nothing, unlike TableValue, so check before use.
    ''' </summary>
    Public Property DictionaryList As List(Of DictionaryEntry) = Nothing

    'ARMAMOS UN OBJECTO PARA PODER DEVOLVER POR EL BACKGROUN
    Public Property Obj As Object = Nothing
    Public Property ObjList As List(Of Object) = Nothing


End Class
End Namespace

Namespace eBook.EntityObjects.InternalBooks
    ''' <summary>
    ''' One entry in a document's signature history. FechaVisto and FechaCancelacion are
    ''' non-nullable Date values, so an unset one reads as Date.MinValue and a NULL column cannot be
    ''' held as such.
    ''' </summary>
    Public Class CLS_HistorialDeFirmasInfo

#Region " Constants "


        ''' <summary>
        ''' Some constants differ from their property names: docId maps to IdDocumento and Ciclo
        ''' maps to IdCiclo. Column access must use these constants, not the property names.
        ''' </summary>
        Public Class FieldName
            ''' <summary>
            ''' The key column is spelled in upper case here, while the other records use num_doc or
            ''' Num_Doc.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            ''' <summary>
            ''' FechaVisto
            ''' </summary>
            Public Const FechaVisto As String = "FechaVisto"
            ''' <summary>
            ''' Iniciales
            ''' </summary>
            Public Const Iniciales As String = "Iniciales"
            ''' <summary>
            ''' GrupoFirmante
            ''' </summary>
            Public Const GrupoFirmante As String = "GrupoFirmante"
            ''' <summary>
            ''' DocId
            ''' </summary>
            Public Const docId As String = "IdDocumento"
            ''' <summary>
            ''' Ciclo
            ''' </summary>
            Public Const Ciclo As String = "IdCiclo"
            ''' <summary>
            ''' FirmaEncriptada
            ''' </summary>
            Public Const FirmaEncriptada As String = "FirmaEncriptada"
            ''' <summary>
            ''' Cancelada
            ''' </summary>
            Public Const Cancelada As String = "Cancelada"
            ''' <summary>
            ''' FechaCancelacion
            ''' </summary>
            Public Const FechaCancelacion As String = "FechaCancelacion"
            ''' <summary>
            ''' GrupoOrden
            ''' </summary>
            Public Const GrupoOrden As String = "GrupoOrden"
            ''' <summary>
            ''' DocumentoBookId
            ''' </summary>
            Public Const DocumentoBookId As String = "DocumentoBookId"
            ''' <summary>
            ''' OrdenPaso
            ''' </summary>
            Public Const OrdenPaso As String = "OrdenPaso"
            ''' <summary>
            ''' Devuelto
            ''' </summary>
            Public Const Devuelto As String = "Devuelto"

        End Class


#End Region

#Region " Members "
        ''' <summary>
        ''' Cancelada is held as Integer while Devuelto is Boolean, so the two flags are read and
        ''' compared differently.
        ''' </summary>
        Public Property Id As Integer
        ''' <summary>
        ''' FechaVisto
        ''' </summary>
        Public Property FechaVisto As Date
        ''' <summary>
        ''' Iniciales
        ''' </summary>
        Public Property Iniciales As String

        ''' <summary>
        ''' GrupoFirmante
        ''' </summary>
        Public Property GrupoFirmante As Integer
        ''' <summary>
        ''' DocId
        ''' </summary>
        Public Property DocId As Integer
        ''' <summary>
        ''' Ciclo
        ''' </summary>
        Public Property Ciclo As Integer
        ''' <summary>
        ''' FirmaEncriptada
        ''' </summary>
        Public Property FirmaEncriptada As String
        ''' <summary>
        ''' Cancelada
        ''' </summary>
        Public Property Cancelada As Integer
        ''' <summary>
        ''' FechaCancelacion
        ''' </summary>
        Public Property FechaCancelacion As Date
        ''' <summary>
        ''' GrupoOrden
        ''' </summary>
        Public Property GrupoOrden As Integer
        ''' <summary>
        ''' DocumentoBookId
        ''' </summary>
        Public Property DocumentoBookId As Integer
        ''' <summary>
        ''' OrdenPaso
        ''' </summary>
        Public Property OrdenPaso As Integer
        ''' <summary>
        ''' Devuelto
        ''' </summary>
        Public Property Devuelto As Boolean


#End Region

    End Class
End Namespace

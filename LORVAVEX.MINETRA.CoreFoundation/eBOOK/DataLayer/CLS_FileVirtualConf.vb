Namespace eBOOK.DataLayer
    ''' <summary>
    ''' How one column of a virtual book is filled (row of FileVirtualConf): Org_Col of the source
    ''' goes into the book column Nom_Col. Inc_Col and Key_Col are "T" or "F"; Tip_Col is CLA, FEC,
    ''' NUM, TXT or OTR.
    ''' </summary>
    Public Class CLS_FileVirtualConf
        Public Property Cve_Bloq As Integer
        Public Property Des_Bloq As String = String.Empty
        Public Property Hoja_Trabajo As String = String.Empty
        Public Property Id_Doc As Integer
        Public Property Inc_Col As String = String.Empty
        Public Property Key_Col As String = String.Empty
        Public Property Nom_Col As String = String.Empty
        Public Property Org_Col As String = String.Empty
        Public Property Tip_Col As String = String.Empty
        Public Property Ult_Archivo As String = String.Empty
        Public Property Ult_Import As Date
    End Class
End Namespace

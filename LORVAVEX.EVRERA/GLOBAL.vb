''' <summary>
''' Process-wide state that every part reads: the loaded configuration, the signed-in user and
''' the names of the stored procedures and parameters shared with the database.
''' </summary>
Public Module [GLOBAL]

    ''' <summary>
    ''' Nothing until the program loads its configuration; callers check before reading it.
    ''' </summary>
    Public CONFIG As Classes.CLS_CONFIG

    Public gUsuario As New Classes.CLS_USUARIO()

    Public NotInheritable Class varCTE
        Public Const SP_CREAR_ID_RELACIONAL As String = "SP_CREAR_ID_RELACIONAL"
        Public Const SP_ACTUALIZAR_CVE_ENC_BLOQUE_REL As String = "SP_ACTUALIZAR_CVE_ENC_BLOQUE_REL"
        Public Const CVE_KRDOC_BLOQ_REL As String = "@CVE_KRDOC_BLOQ_REL"
        Public Const NUM_DOCUMENTO As String = "@NUM_DOCUMENTO"
        Public Const CVE_BLOQUE As String = "@CVE_BLOQUE"
        Public Const CVE_ENCABEZADO As String = "@CVE_ENCABEZADO"
    End Class

End Module

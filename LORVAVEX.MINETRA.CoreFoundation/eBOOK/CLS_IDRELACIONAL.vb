' Two shared routines each call one stored procedure on the book database, linking a block key to
' a document number. GUARDAR_ creates the relation row, and ACTUALIZAR_ sets a header key on a
' block and document pair. Procedure and parameter names come from constants in [GLOBAL].varCTE.
' Each call opens and releases its own connection, so the routines share no state.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA

Namespace eBook
Public Class CLS_IDRELACIONAL

    Public Shared Sub GUARDAR_(ByVal CVE_BLOQ As Integer, ByVal NUM_DOC As Integer)
        Dim CONN As SqlClient.SqlConnection = Nothing
        Dim CMD As SqlClient.SqlCommand = Nothing
        ' Any failure, including opening the connection, is shown in a message box and rethrown,
        ' so callers know the row was not written.
        Try
            CONN = New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            CONN.Open()
            CMD = New SqlClient.SqlCommand
            With CMD
                .Connection = CONN
                ' The timeout is in seconds, so a slow procedure gets about a minute and a half
                ' before the call fails into the Catch.
                .CommandTimeout = 99
                .CommandText = [GLOBAL].varCTE.SP_CREAR_ID_RELACIONAL
                .CommandType = CommandType.StoredProcedure
                .Parameters.AddWithValue([GLOBAL].varCTE.CVE_KRDOC_BLOQ_REL, CVE_BLOQ)
                .Parameters.AddWithValue([GLOBAL].varCTE.NUM_DOCUMENTO, NUM_DOC)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MessageBox.Show("Error al crear los bloques relacionados: " & ex.Message)
            ' A bare Throw keeps the original stack trace after the user has seen the message.
            Throw
        Finally
            ' Each object is checked for Nothing because the failure may come before it was
            ' assigned.
            If CONN IsNot Nothing Then CONN.Close()
            If CMD IsNot Nothing Then CMD.Dispose()
            If CONN IsNot Nothing Then CONN.Dispose()
        End Try
    End Sub

    Public Shared Sub ACTUALIZAR_(CVE_BLOQ As Integer, NUM_DOC As Integer, CVE_ENC As Integer)
        Dim CONN As SqlClient.SqlConnection = Nothing
        Dim CMD As SqlClient.SqlCommand = Nothing
        Try
            CONN = New SqlClient.SqlConnection([GLOBAL].CONFIG.CONN_STRING_BOOK)
            CONN.Open()
            CMD = New SqlClient.SqlCommand
            With CMD
                .Connection = CONN
                .CommandTimeout = 99
                .CommandText = [GLOBAL].varCTE.SP_ACTUALIZAR_CVE_ENC_BLOQUE_REL
                .CommandType = CommandType.StoredProcedure
                ' This binds the block key under a different parameter name than GUARDAR_ uses, so
                ' each procedure must accept its own name.
                .Parameters.AddWithValue([GLOBAL].varCTE.CVE_BLOQUE, CVE_BLOQ)
                .Parameters.AddWithValue([GLOBAL].varCTE.NUM_DOCUMENTO, NUM_DOC)
                .Parameters.AddWithValue([GLOBAL].varCTE.CVE_ENCABEZADO, CVE_ENC)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MessageBox.Show("Error actualizartipo de encabezado: " & ex.Message)
            ' As in GUARDAR_, the error is shown to the user and then passed on to the caller.
            Throw
        Finally
            If CONN IsNot Nothing Then CONN.Close()
            If CMD IsNot Nothing Then CMD.Dispose()
            If CONN IsNot Nothing Then CONN.Dispose()
        End Try
    End Sub

End Class
End Namespace

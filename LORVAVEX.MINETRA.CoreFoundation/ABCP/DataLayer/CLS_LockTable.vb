Namespace ABCP.DataLayer
    ''' <summary>
    ''' Failed-login counter per machine, one row per MAC in the LockTable table (Schema.sql), on
    ''' GLOBAL.CONFIG.SystemConnectionString.
    ''' </summary>
    Public NotInheritable Class CLS_LockTable

        ''' <summary>
        ''' Only ExitsTable uses this constant; the other statements spell out LockTable, so
        ''' renaming the table means changing both.
        ''' </summary>
        Private Const Table As String = "LockTable"

        Private Shared ReadOnly Property ConnectionString As String
            Get
                ' Nothing until the configuration is loaded, and every query in this class then
                ' gets Nothing as its connection string.
                If PROCNASA.[GLOBAL].CONFIG IsNot Nothing Then Return PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
                Return Nothing
            End Get
        End Property

        Public Shared Function ExitsTable() As Boolean
            ' OBJECT_ID with type 'U' looks only for a user table of that name. The query yields 0
            ' or 1, and only 1 gives True.
            Return CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT CASE WHEN OBJECT_ID(@Table, 'U') IS NULL THEN 0 ELSE 1 END;", New Dictionary(Of String, Object) From {{"Table", Table}}) = 1
        End Function

        ''' <summary>
        ''' 0 for a machine with no row.
        ''' </summary>
        Public Shared Function GetLoginRetries(MAC As String) As Integer
            Dim Retries = CLS_SqlData.ExecuteScalar(ConnectionString, "SELECT LoginRetries FROM LockTable WHERE MAC = @MAC;", New Dictionary(Of String, Object) From {{"MAC", MAC}})
            ' When the MAC has no row, ExecuteScalar yields Nothing and the count is 0.
            Return If(Retries Is Nothing, 0, Retries)
        End Function

        Public Shared Function IncreaseLoginRetries(MAC As String, Info_Equipo As String) As Boolean
            ' An upsert: the UPDATE adds one, and only if it matched no row does the INSERT create
            ' the row with 1. So the first failure stores 1, and the next stores 2.
            Return Save("UPDATE LockTable SET LoginRetries = LoginRetries + 1, Info_Equipo = @Info_Equipo WHERE MAC = @MAC; " &
                        "IF @@ROWCOUNT = 0 INSERT INTO LockTable (MAC, Info_Equipo, LoginRetries) VALUES (@MAC, @Info_Equipo, 1);", MAC, Info_Equipo)
        End Function

        Public Shared Function ResetLoginRetries(MAC As String, Info_Equipo As String) As Boolean
            ' Same pattern as IncreaseLoginRetries, starting a new row at 0, so the machine has a
            ' row afterwards either way.
            Return Save("UPDATE LockTable SET LoginRetries = 0, Info_Equipo = @Info_Equipo WHERE MAC = @MAC; " &
                        "IF @@ROWCOUNT = 0 INSERT INTO LockTable (MAC, Info_Equipo, LoginRetries) VALUES (@MAC, @Info_Equipo, 0);", MAC, Info_Equipo)
        End Function

        Private Shared Function Save(Sql As String, MAC As String, Info_Equipo As String) As Boolean
            ' True when the batch reports at least one affected row; a normal run affects one row,
            ' through either the UPDATE or the INSERT.
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, Sql, New Dictionary(Of String, Object) From {{"MAC", MAC}, {"Info_Equipo", Info_Equipo}}) > 0
        End Function

    End Class
End Namespace

Namespace Estuder.DataLayer
    ''' <summary>
    ''' Variables of a module, table MODULE_VARIABLES (Schema.sql), keyed by module and variable name.
    ''' </summary>
    Public Class CLS_ModuleVariablesDAL

        Public Property ConnectionString As String

        ''' <summary>
        ''' Insert, Update and Delete return the number of rows written.
        ''' </summary>
        Public Function Insert(Info As EntityObjects.CLS_ModuleVariablesInfo) As Integer
            ' Values supplies all six parameters, so every @ name in this statement must match a
            ' key it builds.
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "INSERT INTO MODULE_VARIABLES (MODULE_NAME, VAR_NAME, VAR_DESC, VAR_TYPE, CREATE_DATE, VAR_MODE) " &
                                               "VALUES (@MODULE_NAME, @VAR_NAME, @VAR_DESC, @VAR_TYPE, @CREATE_DATE, @VAR_MODE);", Values(Info))
        End Function

        ''' <summary>
        ''' The row is found by MODULE_NAME and VAR_NAME, so Update cannot rename a variable. A
        ''' renamed Info matches no row and returns 0; renaming takes a Delete and then an Insert.
        ''' </summary>
        Public Function Update(Info As EntityObjects.CLS_ModuleVariablesInfo) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "UPDATE MODULE_VARIABLES SET VAR_DESC = @VAR_DESC, VAR_TYPE = @VAR_TYPE, CREATE_DATE = @CREATE_DATE, VAR_MODE = @VAR_MODE " &
                                               "WHERE MODULE_NAME = @MODULE_NAME AND VAR_NAME = @VAR_NAME;", Values(Info))
        End Function

        ''' <summary>
        ''' Only the two key fields of Info decide which row goes. The other values that Values adds
        ''' are passed but unused.
        ''' </summary>
        Public Function Delete(Info As EntityObjects.CLS_ModuleVariablesInfo) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM MODULE_VARIABLES WHERE MODULE_NAME = @MODULE_NAME AND VAR_NAME = @VAR_NAME;", Values(Info))
        End Function

        ''' <summary>
        ''' Matches on module and variable name where they are set (not Nothing, not empty).
        ''' </summary>
        Public Function findBy(Info As EntityObjects.CLS_ModuleVariablesInfo) As EntityObjects.CLS_ModuleVariablesInfo()
            ' A Nothing name becomes "", which makes its @X = '' test true and turns that filter
            ' off. For example, ModuleName "SALES" with VariableName Nothing returns every
            ' variable of SALES.
            Dim Table = CLS_SqlData.GetTable(ConnectionString, "SELECT MODULE_NAME, VAR_NAME, VAR_DESC, VAR_TYPE, CREATE_DATE, VAR_MODE FROM MODULE_VARIABLES " &
                                             "WHERE (@MODULE_NAME = '' OR MODULE_NAME = @MODULE_NAME) AND (@VAR_NAME = '' OR VAR_NAME = @VAR_NAME) ORDER BY MODULE_NAME, VAR_NAME;",
                                             New Dictionary(Of String, Object) From {{"MODULE_NAME", If(Info.ModuleName, "")}, {"VAR_NAME", If(Info.VariableName, "")}})
            ' The key columns are read straight from the row and the others through
            ' CLS_SqlData.Value. A Nothing CREATE_DATE becomes Date.MinValue. No matching rows
            ' gives an empty array, not Nothing.
            Return Table.Rows.Cast(Of DataRow).Select(Function(Row) New EntityObjects.CLS_ModuleVariablesInfo() With {
                .ModuleName = Row(EntityObjects.CLS_ModuleVariablesInfo.FieldName.ModuleName),
                .VariableName = Row(EntityObjects.CLS_ModuleVariablesInfo.FieldName.VariableName),
                .Description = CLS_SqlData.Value(Row, EntityObjects.CLS_ModuleVariablesInfo.FieldName.Description),
                .Type = CLS_SqlData.Value(Row, EntityObjects.CLS_ModuleVariablesInfo.FieldName.Type),
                .CreateDate = If(CLS_SqlData.Value(Row, EntityObjects.CLS_ModuleVariablesInfo.FieldName.CreateDate), Date.MinValue),
                .Mode = CLS_SqlData.Value(Row, EntityObjects.CLS_ModuleVariablesInfo.FieldName.Mode)}).ToArray()
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Nothing reaches the other overload as "", so every module's variables are listed.
            Return GetSimpleHelpTable(Nothing)
        End Function

        ''' <summary>
        ''' Variable, description, type and mode of the module named OptionType (of every module when
        ''' Nothing or empty).
        ''' </summary>
        Public Function GetSimpleHelpTable(OptionType As String) As DataTable
            ' Unlike findBy, CREATE_DATE is not selected here, so callers of this table cannot
            ' read it.
            Return CLS_SqlData.GetTable(ConnectionString, "SELECT MODULE_NAME, VAR_NAME, VAR_DESC, VAR_TYPE, VAR_MODE FROM MODULE_VARIABLES " &
                                        "WHERE @MODULE_NAME = '' OR MODULE_NAME = @MODULE_NAME ORDER BY MODULE_NAME, VAR_NAME;",
                                        New Dictionary(Of String, Object) From {{"MODULE_NAME", If(OptionType, "")}})
        End Function

        ''' <summary>
        ''' Each property goes to the parameter named after its column. Insert, Update and Delete
        ''' all share this mapping, so a new column must be added here as well as to their SQL.
        ''' </summary>
        Private Function Values(Info As EntityObjects.CLS_ModuleVariablesInfo) As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {
                {"MODULE_NAME", Info.ModuleName}, {"VAR_NAME", Info.VariableName}, {"VAR_DESC", Info.Description},
                {"VAR_TYPE", Info.Type}, {"CREATE_DATE", Info.CreateDate}, {"VAR_MODE", Info.Mode}}
        End Function

    End Class
End Namespace

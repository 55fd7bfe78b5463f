Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports F = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info.FieldName

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Screen layouts in table eControlLayout, the header table of the internal book eControlLayout.
    ''' A layout is keyed by form, layout name and extra key, and is either the project default
    ''' (IsDefault = 1) or the own layout of the user in UserId.
    ''' </summary>
    Public Class CLS_eControlLayout_DAL

        ''' <summary>
        ''' Columns the entity has no FieldName for: the login that saved the layout (the books' fixed
        ''' field UserId) and the time of its last change (the template field fha_cambio).
        ''' </summary>
        Public Const UserId As String = "UserId"
        Public Const Fha_cambio As String = "fha_cambio"

        Private Shared ReadOnly SelectLayout As String = String.Format("SELECT {0}, {1}, {2}, {3}, {4}, {5} FROM eControlLayout",
                                                                      F.Id, F.FormName, F.LayoutName, F.ExtraKey, F.LayoutXml, F.IsDefault)
        Private Shared ReadOnly KeyFilter As String = String.Format(" WHERE {0} = @FormName AND {1} = @LayoutName AND {2} = @ExtraKey",
                                                                   F.FormName, F.LayoutName, F.ExtraKey)
        Private Shared ReadOnly DefaultFilter As String = KeyFilter & String.Format(" AND {0} = 1", F.IsDefault)
        Private Shared ReadOnly UserFilter As String = KeyFilter & String.Format(" AND {0} = 0 AND {1} = @UserId", F.IsDefault, UserId)

        Public Property ConnectionString As String

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_eControlLayout_Info
            Return ToInfo(CLS_SqlData.GetTable(ConnectionString, SelectLayout & String.Format(" WHERE {0} = @Id", F.Id), CLS_SqlData.Param("@Id", Id)))
        End Function

        Public Function GetDefaultLayout(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As CLS_eControlLayout_Info
            Return ToInfo(CLS_SqlData.GetTable(ConnectionString, SelectLayout & DefaultFilter, KeyParams(FormName, LayoutName, ExtraKey)))
        End Function

        Public Function GetUserLayout(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As CLS_eControlLayout_Info
            Return ToInfo(CLS_SqlData.GetTable(ConnectionString, SelectLayout & UserFilter, KeyParams(FormName, LayoutName, ExtraKey, UserLogin)))
        End Function

        ''' <summary>
        ''' Stores the layout under the signed-in user's login and returns its new Id.
        ''' </summary>
        Public Function Insert(ByVal Info As CLS_eControlLayout_Info) As Integer
            Dim Sql = String.Format("INSERT INTO eControlLayout ({0}, {1}, {2}, {3}, {4}, {5}, {6}) VALUES (@FormName, @LayoutName, @ExtraKey, @LayoutXml, @IsDefault, @UserId, GETDATE()); " &
                                    "SELECT CAST(SCOPE_IDENTITY() AS int)", F.FormName, F.LayoutName, F.ExtraKey, F.LayoutXml, F.IsDefault, UserId, Fha_cambio)
            Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, Sql, InfoParams(Info, CLS_SqlData.Param("@UserId", PROCNASA.GLOBAL.gUsuario.Login))))
        End Function

        ''' <summary>
        ''' Rewrites the layout with Info.Id; returns the rows changed.
        ''' </summary>
        Public Function Update(ByVal Info As CLS_eControlLayout_Info) As Integer
            Dim Sql = String.Format("UPDATE eControlLayout SET {0} = @FormName, {1} = @LayoutName, {2} = @ExtraKey, {3} = @LayoutXml, {4} = @IsDefault, {5} = GETDATE() WHERE {6} = @Id",
                                    F.FormName, F.LayoutName, F.ExtraKey, F.LayoutXml, F.IsDefault, Fha_cambio, F.Id)
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, Sql, InfoParams(Info, CLS_SqlData.Param("@Id", Info.Id)))
        End Function

        ''' <summary>
        ''' When the default layout, or the signed-in user's own, last changed; Date.MinValue when
        ''' there is none.
        ''' </summary>
        Public Function GetLayout_Fha_cambio(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, ByVal isDefault As Boolean) As Date
            Dim Changed = CLS_SqlData.ExecuteScalar(ConnectionString, String.Format("SELECT {0} FROM eControlLayout", Fha_cambio) & If(isDefault, DefaultFilter, UserFilter),
                                  KeyParams(FormName, LayoutName, ExtraKey, PROCNASA.GLOBAL.gUsuario.Login))
            Return If(Changed Is Nothing OrElse IsDBNull(Changed), Date.MinValue, CDate(Changed))
        End Function

        ''' <summary>
        ''' 0 when there is no default layout.
        ''' </summary>
        Public Function GetDefaultLayoutId(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As Integer
            Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, String.Format("SELECT {0} FROM eControlLayout", F.Id) & DefaultFilter, KeyParams(FormName, LayoutName, ExtraKey)))
        End Function

        ''' <summary>
        ''' 0 when the user has no layout of his own.
        ''' </summary>
        Public Function GetUserLayoutId(ByVal UserLogin As String, ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String) As Integer
            Return CInt(CLS_SqlData.ExecuteScalar(ConnectionString, String.Format("SELECT {0} FROM eControlLayout", F.Id) & UserFilter, KeyParams(FormName, LayoutName, ExtraKey, UserLogin)))
        End Function

        ''' <summary>
        ''' Deletes the default layout and every user's layout of the form, layout name and extra key.
        ''' </summary>
        Public Sub DeleteLayoutForms(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String)
            CLS_SqlData.ExecuteNonQuery(ConnectionString, "DELETE FROM eControlLayout" & KeyFilter, KeyParams(FormName, LayoutName, ExtraKey))
        End Sub

        ''' <summary>
        ''' A missing extra key is stored and looked up as an empty one.
        ''' </summary>
        Private Shared Function KeyParams(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String, Optional ByVal UserLogin As String = "") As SqlParameter()
            Return {CLS_SqlData.Param("@FormName", FormName), CLS_SqlData.Param("@LayoutName", LayoutName), CLS_SqlData.Param("@ExtraKey", If(ExtraKey, String.Empty)), CLS_SqlData.Param("@UserId", UserLogin)}
        End Function

        Private Shared Function InfoParams(ByVal Info As CLS_eControlLayout_Info, ByVal Extra As SqlParameter) As SqlParameter()
            Return {CLS_SqlData.Param("@FormName", Info.FormName), CLS_SqlData.Param("@LayoutName", Info.LayoutName), CLS_SqlData.Param("@ExtraKey", If(Info.ExtraKey, String.Empty)),
                    CLS_SqlData.Param("@LayoutXml", Info.LayoutXml), CLS_SqlData.Param("@IsDefault", Info.IsDefault), Extra}
        End Function

        Private Shared Function ToInfo(ByVal Table As DataTable) As CLS_eControlLayout_Info
            If Table.Rows.Count = 0 Then Return Nothing
            Dim Row = Table.Rows(0)
            Return New CLS_eControlLayout_Info With {
                .Id = CInt(Row(F.Id)),
                .FormName = CStr(Row(F.FormName)),
                .LayoutName = CStr(Row(F.LayoutName)),
                .ExtraKey = CStr(Row(F.ExtraKey)),
                .LayoutXml = If(IsDBNull(Row(F.LayoutXml)), Nothing, CStr(Row(F.LayoutXml))),
                .IsDefault = CBool(Row(F.IsDefault))
            }
        End Function

    End Class
End Namespace

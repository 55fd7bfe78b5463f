Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports F = LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_UserInfo.FieldName

Namespace ABCP.DataLayer
    ''' <summary>
    ''' User accounts, one row each in the Users table (Schema.sql).
    ''' </summary>
    Public Class CLS_User

        ''' <summary>
        ''' Must be set before GetEntityObject is called. Each read opens and closes its own
        ''' connection with this string.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' The user with that Id, or Nothing. MemberOf is not read.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As CLS_UserInfo
            ' The Id is sent as the parameter @Id. When no row matches, the loop body never runs
            ' and control falls through to Return Nothing.
            For Each Row As DataRow In CLS_SqlData.GetTable(ConnectionString, String.Format("SELECT * FROM Users WHERE {0} = @{0};", F.Id), New Dictionary(Of String, Object) From {{F.Id, Id}}).Rows
                ' Turns a NULL column into Nothing, so a NULL lands in a value-type property as
                ' that type's default.
                Dim V = Function(Column As String) CLS_SqlData.Value(Row, Column)
                Return New CLS_UserInfo With {.Id = V(F.Id), .Initials = V(F.Initials), .Name = V(F.Name), .Login = V(F.Login), .Password = V(F.Password),
                    .PositionId = V(F.PositionId), .Level = V(F.Level), .InitialDay = V(F.InitialDay), .FinalDay = V(F.FinalDay), .InitialHour = V(F.InitialHour),
                    .FinalHour = V(F.FinalHour), .Days = V(F.Days), .Email = V(F.Email), .Code = V(F.Code), .ChiefId = V(F.ChiefId), .UseMail = V(F.UseEmail)}
            Next
            ' Reached only when the query found no row for the Id.
            Return Nothing
        End Function

    End Class
End Namespace

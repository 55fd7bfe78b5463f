Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports F = LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo.FieldName

Namespace ABCP.DataLayer
    ''' <summary>
    ''' Messages and flags, one row each in the Messages table (Schema.sql). The recipient is
    ''' MCVEDES77 and the sender MSENDER77; messages are rows of type Message or HTMLMail, flags of
    ''' type Flag or Notification; a row is unread while its status is New. The text is kept in
    ''' MLINEA177.
    ''' </summary>
    Public Class CLS_Message

        Private Const Table As String = "Messages"
        ''' <summary>
        ''' These are lists of parameter names, not values. Pairs always adds those parameters from
        ''' the enum, so every query that uses these lists is bound without the caller passing them.
        ''' </summary>
        Private Const MessageTypes As String = "(@Message, @HTMLMail)"
        Private Const FlagTypes As String = "(@Flag, @Notification)"

        Public Property ConnectionString As String

        Public Function GetNewMessageCount(UserId As Integer) As Integer
            ' Count binds @DestinationId to the user and @Status to New, so only unread messages
            ' are counted.
            Return Count(String.Format("SELECT COUNT(*) FROM {0} WHERE {1} = @{1} AND {2} = @{2} AND {3} IN {4};", Table, F.DestinationId, F.Status, F.Type, MessageTypes), UserId)
        End Function

        Public Function GetNewFlagsCount(UserId As Integer) As Integer
            Return Count(String.Format("SELECT COUNT(*) FROM {0} WHERE {1} = @{1} AND {2} = @{2} AND {3} IN {4};", Table, F.DestinationId, F.Status, F.Type, FlagTypes), UserId)
        End Function

        Public Function GetNewFlags(UserId As Integer) As List(Of CLS_MessageInfo)
            ' Unlike Count, the values are passed here explicitly; each parameter has the same
            ' name as its column.
            Return ToList(Query(String.Format("SELECT * FROM {0} WHERE {1} = @{1} AND {2} = @{2} AND {3} IN {4};", Table, F.DestinationId, F.Status, F.Type, FlagTypes), F.DestinationId, UserId, F.Status, CLS_MessageInfo.eStatus.New))
        End Function

        Public Function GetMessage(Id As Integer) As CLS_MessageInfo
            ' FirstOrDefault gives Nothing when no row has this Id.
            Return ToList(Query(String.Format("SELECT * FROM {0} WHERE {1} = @{1};", Table, F.Id), F.Id, Id)).FirstOrDefault()
        End Function

        Public Function GetAllMessageByUser(UserId As Integer) As DataTable
            ' Rows of every status, read or unread, with the highest Id first.
            Return Query(String.Format("SELECT * FROM {0} WHERE {1} = @{1} AND {2} IN {3} ORDER BY {4} DESC;", Table, F.DestinationId, F.Type, MessageTypes, F.Id), F.DestinationId, UserId)
        End Function

        Public Function GetAllFlagsByUser(UserId As Integer) As DataTable
            Return Query(String.Format("SELECT * FROM {0} WHERE {1} = @{1} AND {2} IN {3} ORDER BY {4} DESC;", Table, F.DestinationId, F.Type, FlagTypes, F.Id), F.DestinationId, UserId)
        End Function

        Public Function GetFlagsByUser(UserId As Integer) As List(Of CLS_MessageInfo)
            Return ToList(GetAllFlagsByUser(UserId))
        End Function

        Public Function GetAllSendedMessageByUser(SenderId As Integer) As DataTable
            Return Query(String.Format("SELECT * FROM {0} WHERE {1} = @{1} AND {2} IN {3} ORDER BY {4} DESC;", Table, F.SenderId, F.Type, MessageTypes, F.Id), F.SenderId, SenderId)
        End Function

        ''' <summary>
        ''' Rows matching every key the info has set: Id, DestinationId, SenderId, ActivityId
        ''' (non-zero) and ScheduleCode (not Nothing).
        ''' </summary>
        Public Function FindBy(MessageInfo As CLS_MessageInfo) As List(Of CLS_MessageInfo)
            ' Each zero key, and a ScheduleCode of Nothing, makes its condition true. An info with
            ' only DestinationId 7 returns all rows for recipient 7, and an info with every key
            ' unset returns the whole table.
            Return ToList(Query(String.Format("SELECT * FROM {0} WHERE (@{1} = 0 OR {1} = @{1}) AND (@{2} = 0 OR {2} = @{2}) AND (@{3} = 0 OR {3} = @{3}) AND (@{4} = 0 OR {4} = @{4}) AND (@{5} IS NULL OR {5} = @{5});", Table, F.Id, F.DestinationId, F.SenderId, F.ActivityId, F.ScheduleCode),
                F.Id, MessageInfo.Id, F.DestinationId, MessageInfo.DestinationId, F.SenderId, MessageInfo.SenderId, F.ActivityId, MessageInfo.ActivityId, F.ScheduleCode, MessageInfo.ScheduleCode))
        End Function

        Public Function Insert(MessageInfo As CLS_MessageInfo) As Integer
            Dim Values = ToValues(MessageInfo)
            ' Returns the scalar produced by the SQL that CLS_SqlData.InsertSql builds. The
            ' business layer takes this as the new id and acts only when it is above 0.
            Return CLS_SqlData.ExecuteScalar(ConnectionString, CLS_SqlData.InsertSql(Table, Values, F.Id), Values)
        End Function

        Public Function Update(MessageInfo As CLS_MessageInfo) As Integer
            Dim Values = ToValues(MessageInfo)
            ' Returns the affected-row count; the business Save does not use it.
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, CLS_SqlData.UpdateSql(Table, Values, F.Id), Values)
        End Function

        Public Function SetNotReaded(Id As Integer) As Integer
            ' Setting the status back to New makes the row count again in GetNewMessageCount or
            ' GetNewFlagsCount.
            Return Execute(String.Format("UPDATE {0} SET {1} = @{1} WHERE {2} = @{2};", Table, F.Status, F.Id), F.Status, CLS_MessageInfo.eStatus.New, F.Id, Id)
        End Function

        Public Function Delete(Id As Integer) As Integer
            ' Returns the affected-row count, which is 0 when no row has this Id.
            Return Execute(String.Format("DELETE FROM {0} WHERE {1} = @{1};", Table, F.Id), F.Id, Id)
        End Function

        ''' <summary>
        ''' A sent mail is the same row its recipient sees, so this deletes that row.
        ''' </summary>
        Public Function DeleteSendedMail(Id As Integer) As Integer
            Return Delete(Id)
        End Function

        Public Sub DeleteAllMessage()
            ' No filter: this removes the rows of every user, messages and flags alike.
            Execute(String.Format("DELETE FROM {0};", Table))
        End Sub

        Private Function Count(Sql As String, UserId As Integer) As Integer
            ' The status is always New, so both count methods count unread rows only.
            Return CLS_SqlData.ExecuteScalar(ConnectionString, Sql, Pairs({F.DestinationId, UserId, F.Status, CLS_MessageInfo.eStatus.New}))
        End Function

        Private Function Query(Sql As String, ParamArray NamesAndValues() As Object) As DataTable
            Return CLS_SqlData.GetTable(ConnectionString, Sql, Pairs(NamesAndValues))
        End Function

        Private Function Execute(Sql As String, ParamArray NamesAndValues() As Object) As Integer
            Return CLS_SqlData.ExecuteNonQuery(ConnectionString, Sql, Pairs(NamesAndValues))
        End Function

        ''' <summary>
        ''' Name/value pairs in turn, enum values as int, plus the type parameters @Message, @Flag,
        ''' @HTMLMail and @Notification.
        ''' </summary>
        Private Shared Function Pairs(NamesAndValues() As Object) As Dictionary(Of String, Object)
            Dim Values As New Dictionary(Of String, Object)
            ' Names sit at even positions and values at odd ones. An array of odd length makes i +
            ' 1 run past the end and throw. A repeated name keeps its last value.
            For i = 0 To NamesAndValues.Length - 1 Step 2
                ' Enum values become Integer, matching how ToValues stores Type and Status; for
                ' example, (Status, eStatus.New) binds @Status to CInt(eStatus.New).
                Values(NamesAndValues(i)) = If(TypeOf NamesAndValues(i + 1) Is [Enum], CInt(NamesAndValues(i + 1)), NamesAndValues(i + 1))
            Next
            ' Every member of eMessageType is added under its own name, even when the SQL does not
            ' use it. These are added after the caller's pairs, so a caller name equal to a member
            ' name is overwritten.
            For Each Type As CLS_MessageInfo.eMessageType In [Enum].GetValues(GetType(CLS_MessageInfo.eMessageType))
                Values(Type.ToString()) = CInt(Type)
            Next
            Return Values
        End Function

        Private Shared Function ToValues(Info As CLS_MessageInfo) As Dictionary(Of String, Object)
            ' Id is included so the update statement can find the row. Any column added here must
            ' also be read back in ToList.
            Return New Dictionary(Of String, Object) From {
                {F.Id, Info.Id}, {F.Type, CInt(Info.MessageType)}, {F.Status, CInt(Info.Status)}, {F.DestinationId, Info.DestinationId}, {F.SenderName, Info.SenderName},
                {F.CreationDate, Info.CreationDate}, {F.CreationHour, Info.CreationHour}, {F.InitialDate, Info.InitialDate}, {F.FinalDate, Info.FinalDate},
                {F.MessageLine1, Info.Message}, {F.SenderId, Info.SenderId}, {F.RequireConfirmation, Info.NeedReadConfirmation}, {F.Asunto, Info.Asunto},
                {F.Ubicacion, Info.Ubicacion}, {F.ScheduleCode, Info.ScheduleCode}, {F.ActivityId, Info.ActivityId}, {F.HTMLField, Info.HTMLField},
                {F.IdConfirmationMessage, Info.IdConfirmationMessage}, {F.DestinoMails, Info.DestinoMails}, {F.IdHelp1, Info.IdHelp1}, {F.IdHelp2, Info.IdHelp2},
                {F.IdHelp3, Info.IdHelp3}, {F.Ayuda1, Info.Ayuda1}, {F.Ayuda2, Info.Ayuda2}, {F.Ayuda3, Info.Ayuda3}, {F.InitialHour, Info.InitialHour}}
        End Function

        ''' <summary>
        ''' Each column value is assigned to the property through implicit late-bound conversion, so
        ''' a column type that does not fit its property throws at run time.
        ''' </summary>
        Private Shared Function ToList(Rows As DataTable) As List(Of CLS_MessageInfo)
            Dim List As New List(Of CLS_MessageInfo)
            For Each Row As DataRow In Rows.Rows
                Dim V = Function(Column As String) CLS_SqlData.Value(Row, Column)
                List.Add(New CLS_MessageInfo With {.Id = V(F.Id), .MessageType = V(F.Type), .Status = V(F.Status), .DestinationId = V(F.DestinationId),
                    .SenderName = V(F.SenderName), .CreationDate = V(F.CreationDate), .CreationHour = V(F.CreationHour), .InitialDate = V(F.InitialDate),
                    .FinalDate = V(F.FinalDate), .Message = V(F.MessageLine1), .SenderId = V(F.SenderId), .NeedReadConfirmation = V(F.RequireConfirmation),
                    .Asunto = V(F.Asunto), .Ubicacion = V(F.Ubicacion), .ScheduleCode = V(F.ScheduleCode), .ActivityId = V(F.ActivityId),
                    .HTMLField = V(F.HTMLField), .IdConfirmationMessage = V(F.IdConfirmationMessage), .DestinoMails = V(F.DestinoMails),
                    .IdHelp1 = V(F.IdHelp1), .IdHelp2 = V(F.IdHelp2), .IdHelp3 = V(F.IdHelp3), .Ayuda1 = V(F.Ayuda1), .Ayuda2 = V(F.Ayuda2),
                    .Ayuda3 = V(F.Ayuda3), .InitialHour = V(F.InitialHour)})
            Next
            ' An empty table gives an empty list, not Nothing.
            Return List
        End Function

    End Class
End Namespace

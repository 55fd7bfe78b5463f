Imports Xunit
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Estuder.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

' Guards and error paths of jobs whose database is not on these machines.
<Collection("GLOBAL")>
Public Class GuardTests

    ''' <summary>
    ''' An unreachable loopback port with a one-second timeout, so database paths fail quickly.
    ''' </summary>
    Private Const Closed As String = "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=x;Password=x;Connect Timeout=1"

    <Fact>
    Public Sub OptionTypeSaveWrapsEveryFailure()
        Dim Types As New CLS_OptionType(Closed)
        ' A null argument is wrapped too, with the inner message in parentheses.
        Assert.Equal("Exception to save de Option Type(ExeConfig cannot be null)", Assert.Throws(Of Exception)(Function() Types.Save(Nothing)).Message)
        ' An empty info object gets past the null check and fails at the database under the same
        ' prefix.
        Assert.StartsWith("Exception to save de Option Type(", Assert.Throws(Of Exception)(Function() Types.Save(New CLS_OptionTypeInfo)).Message)
    End Sub

    <Fact>
    Public Sub RibbonMenuLookupAndSaveGuards()
        ' The table has the Id and Opcion00 columns that GetMenuOptionId looks up.
        Dim Menu As New DataTable
        Menu.Columns.Add("Id", GetType(Integer))
        Menu.Columns.Add("Opcion00", GetType(String))
        Menu.Rows.Add(7, "Ventas")
        ' A name containing an apostrophe must still find its row.
        Menu.Rows.Add(8, "Director's report")
        Dim Previous = [GLOBAL].CONFIG
        ' CLS_RibbonConfiguration takes its connection string from [GLOBAL].CONFIG, which is
        ' replaced here and restored in Finally.
        [GLOBAL].CONFIG = New Classes.CLS_CONFIG With {.SystemConnectionString = Closed}
        Try
            Dim Ribbon As New CLS_RibbonConfiguration
            Assert.Equal(7, Ribbon.GetMenuOptionId("Ventas", Menu))
            ' A name that is not found gives 0, and so does a null table.
            Assert.Equal(0, Ribbon.GetMenuOptionId("Compras", Menu))
            Assert.Equal(8, Ribbon.GetMenuOptionId("Director's report", Menu))
            Assert.Equal(0, Ribbon.GetMenuOptionId("Ventas", Nothing))
            ' An empty option list gives False.
            Assert.False(Ribbon.CreateRibbonPageOptions("P", New List(Of String), "X"))
            ' A null parent list gives 0 without throwing, and RemoveItems with Nothing returns
            ' quietly.
            Assert.Equal(0, Ribbon.SaveParents(Nothing))
            Ribbon.RibbonRemoveItems(Nothing)
            ' Save failures are wrapped with a child or parent prefix followed by the inner error.
            Assert.StartsWith("Cant save child record. Error: ", Assert.Throws(Of Exception)(Function() Ribbon.SaveChild(Nothing)).Message)
            Assert.StartsWith("Cant save parent record. Error: ", Assert.Throws(Of Exception)(Function() Ribbon.SaveParents(New CLS_RibbonConfigurationInfo)).Message)
        Finally
            [GLOBAL].CONFIG = Previous
        End Try
    End Sub

    <Fact>
    Public Sub PermissionSaveWrapsTheDatabaseError()
        Dim Permissions As New CLS_Permission With {.ConnectionString = Closed}
        ' The database failure is wrapped under a Spanish save-error prefix.
        Assert.StartsWith("Se ha producido un error al salvar : ", Assert.Throws(Of Exception)(Function() Permissions.Save(New CLS_PermissionInfo)).Message)
    End Sub

    ' A failed query also gives Nothing, but reports itself on the console: a blank name or path must not get that far.
    <Fact>
    Public Sub DbfTableNeedsANameAndAPath()
        ' Console output is captured so the test can show that none of the blank-input calls
        ' printed anything.
        Dim Output As New IO.StringWriter
        Dim Previous = Console.Out
        Console.SetOut(Output)
        Try
            Dim Folder = IO.Path.GetTempPath()
            Assert.Null(CLS_DBF_INTERFACE.getDBFTable(Nothing, Folder))
            Assert.Null(CLS_DBF_INTERFACE.getDBFTable(" ", Folder))
            Assert.Null(CLS_DBF_INTERFACE.getDBFTable("T", Nothing))
            Assert.Null(CLS_DBF_INTERFACE.getDBFTable("T", " "))
        Finally
            Console.SetOut(Previous)
        End Try
        ' Empty output means all four calls returned at the guard, before any query ran.
        Assert.Equal("", Output.ToString())
    End Sub

    <Fact>
    Public Sub NotificationEmailGuards()
        Dim Messages As New CLS_Message With {.ConnectionString = Closed}
        Dim Config As New CLS_EstuderConfigurationInfo
        ' A null message throws ArgumentNullException itself, not a wrapped Exception.
        Assert.Throws(Of ArgumentNullException)(Function() Messages.SendNotificationEmail(Nothing, Config))
        ' A null configuration gives a general Exception instead.
        Assert.StartsWith("No hay informaci", Assert.Throws(Of Exception)(Function() Messages.SendNotificationEmail(New CLS_MessageInfo, Nothing)).Message)
        ' Destination id 0 gives False rather than an exception.
        Assert.False(Messages.SendNotificationEmail(New CLS_MessageInfo With {.DestinationId = 0}, Config))
    End Sub

End Class

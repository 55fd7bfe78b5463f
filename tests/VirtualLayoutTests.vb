Imports System.Threading
Imports Xunit
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks

''' <summary>
''' This shares the "GLOBAL" collection because one test here replaces [GLOBAL].CONFIG.
''' </summary>
<Collection("GLOBAL")>
Public Class VirtualLayoutTests

    ''' <summary>
    ''' Runs posted callbacks at once, on the posting thread, so they arrive in order.
    ''' </summary>
    Private Class InlineContext
        Inherits SynchronizationContext
        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            d(state)
        End Sub
    End Class

    <Fact>
    Public Sub IntegratorSaveReportsItsStepsInOrderThroughTheCallback()
        Dim Previous = SynchronizationContext.Current
        ' CLS_BackgroundCallBack captures the current context when it is built. Installing
        ' InlineContext first makes every reported step arrive synchronously and in order.
        SynchronizationContext.SetSynchronizationContext(New InlineContext())
        Dim Callback As CLS_BackgroundCallBack
        Try
            Callback = New CLS_BackgroundCallBack()
        Finally
            SynchronizationContext.SetSynchronizationContext(Previous)
        End Try
        Dim Steps As New List(Of String)
        ' Records each step code in the order it is reported.
        AddHandler Callback.GralCallBack, Sub(sender, e) Steps.Add(e.Response.StepCustom)
        Call New CLS_INTEGRATOR().Save(Callback)
        ' Save reports exactly these three step codes, in this order.
        Assert.Equal({"003", "009", "XXX"}, Steps)
    End Sub

    <Fact>
    Public Sub LayoutBookStructureCarriesTheBookAndItsTemplateFields()
        Dim Layouts As New CLS_eControlLayout_BAL()
        Dim Struct = Layouts.GetBookStructure("Asm")
        ' BookName is read through the IInternalBook interface.
        Assert.Equal("eControlLayout", DirectCast(Layouts, IInternalBook).BookName)
        Assert.Equal({"eControlLayout", "eControlLayout", "1.0.0.0", "eControlLayout"},
                     {Struct.Book.Name, Struct.Book.Description, Struct.Template.Version, Struct.Template.Description})
        ' The structure's fields come from GetTemplateFieldStruct in the same order.
        Assert.Equal(Layouts.GetTemplateFieldStruct().Select(Function(f) f.FieldName),
                     Struct.Template.Fields.Select(Function(f) f.FieldName))
        Assert.Equal({"FormName", "LayoutName", "ExtraKey", "LayoutXml", "fha_cambio"}, Struct.Template.Fields.Select(Function(f) f.FieldName))
    End Sub

    <Fact>
    Public Sub VirtualBookErrorsCarryTheirPrefix()
        Dim Previous = [GLOBAL].CONFIG
        ' The constructor reads its connection from [GLOBAL].CONFIG, so an unreachable server
        ' makes it fail at once.
        [GLOBAL].CONFIG = New Classes.CLS_CONFIG With {.SystemConnectionString = "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=x;Password=x;Connect Timeout=1"}
        Try
            ' The base book is built inside the constructor, so the failure surfaces there. The
            ' message prefix spells "BussinesLayer" exactly as produced.
            Dim ex = Assert.Throws(Of Exception)(Function() New CLS_BookVirtual(5))
            Assert.StartsWith("LORVAVEX.MINETRA.CoreFoundation.eBook.BussinesLayer.CLS_BookVirtual.BuildBaseBook Message: ", ex.Message)
            ex = Assert.Throws(Of Exception)(Sub() CLS_BookVirtual.TestMSAccessConnection("/nonexistent/x.mdb", ""))
            ' A path to a file that does not exist gets a message ending in the missing-file text.
            Assert.EndsWith("Debe especificar un archivo", ex.Message)
        Finally
            [GLOBAL].CONFIG = Previous
        End Try
    End Sub

End Class

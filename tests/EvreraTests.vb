Imports System.Globalization
Imports System.Threading
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.DataAccess
Imports Xunit

Public Class EvreraTests

    ''' <summary>
    ''' Counts each Post and runs the callback right away on the calling thread, so handlers have
    ''' run before FireEvent returns.
    ''' </summary>
    Private Class RecordingContext
        Inherits SynchronizationContext
        Public Posts As Integer
        Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
            Posts += 1
            d(state)
        End Sub
    End Class

    <Fact>
    Public Sub FireEventPostsThroughContextCapturedAtConstruction()
        ' The ambient context is saved so it can be restored once both callbacks exist.
        Dim previous = SynchronizationContext.Current
        Dim ctx As New RecordingContext()
        Dim owner As New Object()
        Dim withObj, withoutObj As CLS_BackgroundCallBack
        ' Both callbacks are built while ctx is current. It is restored before any event fires, so
        ' the posts counted below prove each callback uses the context it captured when built.
        SynchronizationContext.SetSynchronizationContext(ctx)
        Try
            withObj = New CLS_BackgroundCallBack(owner)
            withoutObj = New CLS_BackgroundCallBack()
        Finally
            SynchronizationContext.SetSynchronizationContext(previous)
        End Try

        Dim senders As New List(Of Object)
        Dim info As New CLS_BackgroundResponseInfo() With {.MssgGral = "step 1"}
        ' Only this exact response object is counted, so other events cannot add senders.
        AddHandler withObj.GralCallBack, Sub(s, e) If e.Response Is info Then senders.Add(s)
        AddHandler withoutObj.GralCallBack, Sub(s, e) If e.Response Is info Then senders.Add(s)
        withObj.FireEvent(info)
        withoutObj.FireEvent(info)

        ' Each FireEvent posts exactly once through the captured context.
        Assert.Equal(2, ctx.Posts)
        ' A callback built with an owner reports the owner as sender. One built without an owner
        ' reports itself.
        Assert.Equal(New Object() {owner, withoutObj}, senders.ToArray())
    End Sub

    <Fact>
    Public Sub CancelTaskSetsFlagAndRunMethodClearsIt()
        Dim cb As New CLS_BackgroundCallBack()
        cb.CancelTask()
        Assert.True(cb.CancellationPending)
        ' RunMethod clears a pending cancellation, so a reused callback starts uncancelled.
        cb.RunMethod()
        Assert.False(cb.CancellationPending)
    End Sub

    <Fact>
    Public Sub SqlTransactionWithoutServerThrowsProcessingError()
        ' The constructor connects right away. The failure to connect is wrapped in a general
        ' Exception with a processing-error message.
        Dim ex = Assert.Throws(Of Exception)(Function() New CLS_SqlCommandWithTransaction(
            "Data Source=127.0.0.1,1;Connect Timeout=1;User ID=u;Password=p"))
        Assert.StartsWith("Error processing transaction", ex.Message)
    End Sub

    <Fact>
    Public Sub CustomizationAppliesCultureAndSkinButNotEmptyNames()
        ' Thread culture and the DevExpress default skin are process-wide, so both are saved and
        ' restored in Finally.
        Dim culture = Thread.CurrentThread.CurrentCulture
        Dim skin = DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName
        Try
            Dim c As New LORVAVEX.CLS_Customization() With {.CultureFormat = "es-MX", .Theme = "Office 2019 Black"}
            c.Apply()
            Assert.Equal("es-MX", Thread.CurrentThread.CurrentCulture.Name)
            Assert.Equal("Office 2019 Black", DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName)

            ' Empty names are skipped by Apply, so the culture and skin set earlier stay in
            ' effect.
            c.CultureFormat = ""
            c.Theme = ""
            c.Apply()
            Assert.Equal("es-MX", Thread.CurrentThread.CurrentCulture.Name)
            Assert.Equal("Office 2019 Black", DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveSkinName)
        Finally
            Thread.CurrentThread.CurrentCulture = culture
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(skin)
        End Try
    End Sub

End Class

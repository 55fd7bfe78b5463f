Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports Xunit

''' <summary>
''' Being in the "GLOBAL" collection keeps xUnit from running this in parallel with other tests that
''' replace [GLOBAL].CONFIG.
''' </summary>
<Collection("GLOBAL")>
Public Class BankDalTests

    <Fact>
    Public Sub ConnectionStringComesFromGlobalConfigWhenSet()
        Try
            [GLOBAL].CONFIG = Nothing
            ' With no configuration, ConnectionString stays Nothing. An empty configured string
            ' also gives Nothing, not "".
            Assert.Null(New CLS_BankDAL().ConnectionString)
            [GLOBAL].CONFIG = New CLS_CONFIG() With {.SystemConnectionString = ""}
            Assert.Null(New CLS_BankDAL().ConnectionString)
            [GLOBAL].CONFIG.SystemConnectionString = "Data Source=bank;Initial Catalog=eBOOK"
            Assert.Equal("Data Source=bank;Initial Catalog=eBOOK", New CLS_BankDAL().ConnectionString)
        Finally
            ' Resetting to Nothing keeps the shared configuration from leaking into later tests.
            [GLOBAL].CONFIG = Nothing
        End Try
    End Sub

End Class

''' <summary>The store check that the whole program starts behind.</summary>
Public Class CoreTests

    <Fact>
    Public Sub StoreCheckIsTrueWithBothStoresUpAndFalseWithTheMySqlStoreUnreachable()
        Dim mysql = Maintenance.SetupHelpers.SecondaryWorker
        Assert.True(Maintenance.SetupHelpers.PrimaryWorker.ValidateStores())
        mysql.Configure("Server=localhost;Port=1;Database=app;User Id=app;Password=app;SslMode=None;Connection Timeout=2")
        Try
            Assert.False(Maintenance.SetupHelpers.PrimaryWorker.ValidateStores())
        Finally
            mysql.Configure(Maintenance.SetupHelpers.SessionCache)
        End Try
    End Sub

End Class

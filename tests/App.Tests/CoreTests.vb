''' <summary>The store check that the whole program starts behind.</summary>
Public Class CoreTests

    <Fact>
    Public Sub StoreCheckIsTrueWithBothStoresUpAndFalseWithTheMySqlStoreUnreachable()
        Dim mysql = Maintenance.SetupHelpers.MySqlStore
        Assert.True(Maintenance.SetupHelpers.AccessStore.ValidateStores())
        ' Port 1 with a 2-second timeout makes the shared MySQL store unreachable fast; Finally
        ' restores its settings for later tests.
        mysql.Configure("Server=localhost;Port=1;Database=app;User Id=app;Password=app;SslMode=None;Connection Timeout=2")
        Try
            Assert.False(Maintenance.SetupHelpers.AccessStore.ValidateStores())
        Finally
            mysql.Configure(Maintenance.SetupHelpers.MySqlSettings)
        End Try
    End Sub

End Class

Imports System.IO

''' <summary>The settings file, the password codec and the stores that the whole program shares.</summary>
Public Class CoreTests

    <Fact>
    Public Sub SettingsFileRoundTripsAndGivesDefaultsForWhatIsMissing()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")
        Try
            Assert.Equal("d", f.RecordReader.Read(file, "S", "K", "d"))
            f.RecordReader.Write(file, "S", "K", "one")
            f.RecordReader.Write(file, "T", "K", "two")
            f.RecordReader.Write(file, "S", "K", "three")
            Assert.Equal("three", f.RecordReader.Read(file, "S", "K", "d"))
            Assert.Equal("two", f.RecordReader.Read(file, "T", "K", "d"))
            Assert.Equal("d", f.RecordReader.Read(file, "U", "K", "d"))
            Assert.Equal("d", f.RecordReader.Read(file, "S", "L", "d"))
        Finally
            System.IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub PasswordCodecRoundTripsAndDecodesGarbageToEmpty()
        Dim encoded As String = Maintenance.SetupHelpers.InvokeValue("pass word", "k")
        Assert.NotEqual("pass word", encoded)
        Assert.Equal("pass word", Maintenance.SetupHelpers.ResolveValue(encoded, "k"))
        Assert.Equal("", Maintenance.SetupHelpers.ResolveValue("not base64 at all", "k"))
        Assert.Equal("", Maintenance.SetupHelpers.ResolveValue("", "k"))
    End Sub

    <Fact>
    Public Sub StoreOpensAndClosesARealMariaDbConnection()
        Dim store As New AppSettings.SettingsStore(q.df.LoadMode.Database)
        store.Configure(Maintenance.SetupHelpers.SessionCache)
        Assert.False(store.IsOpen())
        Dim connection = DirectCast(store.GetStoreValue(), MySql.Data.MySqlClient.MySqlConnection)
        Assert.Equal(ConnectionState.Open, connection.State)
        store.Close()
        Assert.False(store.IsOpen())
    End Sub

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

Imports System.IO
Imports MessageDialogs
Imports MySql.Data.MySqlClient

''' <summary>The data, export and utility classes: their public calls (issue 11).</summary>
Public Class DataTests

    <Fact>
    Public Sub MySqlCallsRunAgainstMariaDbUpToTheirHiddenStatements()
        Dim first As New DateTimePicker, last As New DateTimePicker
        Dim connection = Maintenance.SetupHelpers.SecondaryWorker.GetStoreValue()
        Assert.Equal(1, App.Data.RecordRepository.FillTable("SELECT 1 AS a", "t", connection).Rows.Count)
        ' A failed fill gives an empty table, a read throws the server's refusal, a save refuses the empty statement.
        Assert.Equal(0, App.Data.RecordRepository.LoadTable(first, last).Columns.Count)
        Assert.Equal(0, App.Database2.QueryHelper.GetReportTable(first, last).Columns.Count)
        Assert.Equal(0, App.Reporting2.ReportLoader.BuildReportTable(first, last).Columns.Count)
        Dim reads As Func(Of Object)() = {Function() App.Data.RecordRepository.Exists("1"), Function() App.Data.RecordRepository.LoadRecord("1"),
                                          Function() App.Database2.QueryHelper.RecordExists("1"), Function() App.Database2.QueryHelper.ReadReportRow("1"),
                                          Function() App.Reporting2.ReportLoader.CheckExists(1), Function() App.Reporting2.ReportLoader.ReadRecord(1)}
        For Each read As Func(Of Object) In reads
            Assert.Equal(1064, Assert.Throws(Of MySqlException)(read).Number)
        Next
        Assert.Throws(Of InvalidOperationException)(Function() App.Data.RecordRepository.SaveRecord(New App.Records.Record, connection))
        Assert.Throws(Of InvalidOperationException)(Function() Persistence.Sql.RecordSaver.SaveRecord(New Persistence.Records.TransactionRecord, connection))
    End Sub

    <Fact>
    Public Sub AccessCallsRunThroughTheStandInUpToTheirHiddenStatements()
        Dim first As New DateTimePicker, last As New DateTimePicker
        Assert.Equal(0, Database.OleDbDataHelper.QueryByDateRange(first, last).Columns.Count)
        Assert.ThrowsAny(Of Common.DbException)(Function() Database.OleDbDataHelper.CheckRecordExists(1))
        Assert.ThrowsAny(Of Common.DbException)(Function() Database.OleDbDataHelper.ReadRecord(1))
        Assert.Throws(Of ArgumentException)(Function() Database.OleDbDataHelper.SaveRecord(New al.ProductInfo))
        Assert.Null(Database.OleDbDataHelper.GetPagedTable(1, 10, 0, 0, ""))
    End Sub

    <Fact>
    Public Sub ConnectionHelpersGiveFalseForTheirHiddenConnectionStringsAndReportAndCloseAnOpenConnection()
        Dim file As String = Path.GetTempFileName()
        Dim mysql As New DataAccess.MySql.MySqlHelper, oledb As New DataAccess.OleDb.OleDbHelper, sqlServer As New DataAccess.SqlServer.SqlServerHelper
        mysql.SetConnectionParameters("localhost", "app", "app", "app", "3306")
        oledb.BuildConnectionString(file, "")
        sqlServer.SetConnectionParameters("localhost", "app", "sa", "app", "1433")
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Assert.False(mysql.TestConnection())
        Assert.False(oledb.TestConnection())
        Assert.False(oledb.OpenWithCredentials(file, ""))
        Assert.False(sqlServer.TestConnection())
        Assert.True(watch.Elapsed.TotalSeconds < 5)
        Assert.False(sqlServer.TryClose())
        Assert.False(sqlServer.IsConnectionOpen())
        ' MySqlHelper's TryClose only reports and its IsConnectionOpen closes; OleDbHelper's the other way round.
        Dim mysqlStore As New AppSettings.SettingsStore(q.df.LoadMode.Database), accessStore As New AppSettings.SettingsStore(q.df.LoadMode.Database)
        mysqlStore.Configure(Maintenance.SetupHelpers.SessionCache)
        accessStore.Configure("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
        mysql.Connection = mysqlStore.GetStoreValue()
        oledb.Connection = accessStore.GetStoreValue()
        Assert.Equal({True, True, False}, {mysql.TryClose(), mysql.IsConnectionOpen(), mysql.TryClose()})
        Assert.Equal({True, True, False}, {oledb.IsConnectionOpen(), oledb.TryClose(), oledb.IsConnectionOpen()})
        System.IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ExportTableStopsAtTheHiddenSheetNameAndAWorkbookReadsBackIntoATable()
        Dim table As New DataTable
        table.Columns.Add("Name")
        table.Columns.Add("Price")
        table.Rows.Add("pen", "2.5")
        Dim grid As New DataGridView With {.DataSource = table}
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Assert.Throws(Of ArgumentException)(Function() DataExport.ExcelExporter.ExportTable(grid, file & ".xls"))
        Assert.False(System.IO.File.Exists(file & ".xls"))
        ' The extension checks compare with hidden texts: a file without one is read as .xlsx, an .xls is refused with a message.
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet = book.CreateSheet("S")
        For r As Integer = 0 To 1
            For c As Integer = 0 To 1
                If c = 0 Then sheet.CreateRow(r)
                sheet.GetRow(r).CreateCell(c).SetCellValue(If(r = 0, table.Columns(c).ColumnName, CStr(table.Rows(0)(c))))
            Next
        Next
        Using stream As New FileStream(file, FileMode.Create)
            book.Write(stream)
        End Using
        Dim ok As Boolean
        Dim back As DataTable = DataExport.ExcelExporter.LoadTableFromFile(file, ok)
        Assert.True(ok)
        Assert.Equal({"Name", "Price"}, back.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        Assert.Equal(New Object() {"pen", "2.5"}, back.Rows.Cast(Of DataRow)().Single().ItemArray)
        Assert.Single(Closing(Of MessageDialog)(Sub() Assert.False(DataExport.ExcelExporter.LoadGridSafely(grid, file & ".xls"))))
        Assert.Null(grid.DataSource)
        System.IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ExportGridRefusesAnEmptyGridWithAMessageAndWritesNothingWhenTheSaveDialogIsCancelled()
        Dim table As New DataTable
        table.Columns.Add("Name")
        Dim grid As New DataGridView With {.DataSource = table}
        Assert.Single(Closing(Of MessageDialog)(Sub() Assert.False(DataExport.ExcelExporter.ExportGrid(grid))))
        table.Rows.Add("pen")
        Assert.Single(Closing(Of Form)(Sub() Assert.False(DataExport.ExcelExporter.ExportGrid(grid))))
    End Sub

    <Fact>
    Public Sub StringEncryptorRoundTripsForItsKeyAndRefusesAnotherKey()
        Dim secret As String = New Cryptography.StringEncryptor("key").Encrypt("secret 密码")
        Assert.Equal("secret 密码", New Cryptography.StringEncryptor("key").Decrypt(secret))
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Function() New Cryptography.StringEncryptor("other").Decrypt(secret))
        ' The hex forms take the hash format from a hidden text, which the hash refuses.
        Assert.Throws(Of ArgumentException)(Function() New Cryptography.StringEncryptor("key").EncryptToHex("secret", "key"))
    End Sub

    <Fact>
    Public Sub Md5HasherHashesAFileAndGivesEmptyForAMissingOne()
        Dim file As String = Path.GetTempFileName()
        System.IO.File.WriteAllText(file, "abc")
        Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", FileHashing.Md5Hasher.HashFile(file))
        Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", FileHashing.Md5Hasher.HashString("abc"))
        System.IO.File.Delete(file)
        Assert.Equal("", FileHashing.Md5Hasher.HashFile(file))
    End Sub

    <Fact>
    Public Sub StringTableFallsBackToOneForAnOutOfRangeModeAndHidesItsPhrases()
        UseNewSettings()
        Dim table As New App.Text.StringTable
        Assert.Equal(1, table.Mode)
        ' The phrases are hidden texts: a lookup gives empty text and unknown text comes back unchanged.
        Assert.Equal("", table.GetString(1))
        Assert.Equal("any", table.FindIndex("any"))
        table.Mode = 3
        Assert.Equal(1, New App.Text.StringTable().Mode)
    End Sub

    <Fact>
    Public Sub SkinLoaderReadsItsColoursFromTheSkinFileAndTheDefaultWhenMalformedOrMissing()
        UseNewSettings()
        ' The skin's file names are hidden texts, so its images and its colour file are one file: the start
        ' folder followed by the skin name. The skin file here is an image followed by the colour lines.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim name As String = String.Concat(Enumerable.Repeat("/..", Application.StartupPath.Split("/"c).Length)) & file
        Dim section As String = ResourceTable.ResourceStrings.jsj(10356)
        f.RecordReader.Write(file & ".ini", section, section & "1", "12,34,56")
        f.RecordReader.Write(file & ".ini", section, section & "2", "1,2")
        f.RecordReader.Write(file & ".ini", section, section & "3", "300,0,0")
        Using image As New Bitmap(3, 2)
            image.Save(file, Imaging.ImageFormat.Png)
        End Using
        System.IO.File.AppendAllText(file, vbLf & System.IO.File.ReadAllText(file & ".ini"))
        Dim notices As New List(Of String)
        Dim notice As New u.DialogHost.ResultCallback(AddressOf notices.Add)
        Maintenance.SetupHelpers.Logger.AddResultCallback(notice)
        Dim loader As New App.Skinning.SkinLoader
        loader.SavedValue = name
        Maintenance.SetupHelpers.Logger.RemoveResultCallback(notice)
        Assert.Equal({name}, notices)
        Assert.Equal(name, New App.Skinning.SkinLoader().SavedValue)
        Assert.Equal(New Size(3, 2), loader.PickImage(1).Size)
        Dim fallback As Color = Color.FromArgb(249, 252, 252)
        Assert.Equal({Color.FromArgb(12, 34, 56), fallback, fallback, fallback}, {loader.GetColor(1), loader.GetColor(2), loader.GetColor(3), loader.GetColor(4)})
        loader.SavedValue = name & ".missing"
        Assert.Equal(fallback, loader.GetColor(1))
        System.IO.File.Delete(file)
        System.IO.File.Delete(file & ".ini")
    End Sub

End Class

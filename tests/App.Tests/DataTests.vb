Imports System.IO
Imports MessageDialogs
Imports MySql.Data.MySqlClient

''' <summary>The data, export and utility classes: their public calls.</summary>
Public Class DataTests

    ''' <summary>
    ''' Three stores are used in turn: the shared MySQL connection must run a literal statement,
    ''' then the licence record lookup and the Access record check must each end in a provider
    ''' exception instead of returning a value.
    ''' </summary>
    <Fact>
    Public Sub EachStoreRunsAStatementUpToItsHiddenOne()
        ' The connection comes from the shared MySQL settings store, and FillTable is given a
        ' table name and that connection; one returned row shows both the connection and the fill
        ' path work before the failing calls are checked.
        Dim connection = Maintenance.SetupHelpers.MySqlStore.GetStoreValue()
        Assert.Equal(1, App.Data.RecordRepository.FillTable("SELECT 1 AS a", "t", connection).Rows.Count)
        ' The licence record's statement is hidden (empty): MariaDB refuses it as a syntax error.
        Assert.Equal(1064, Assert.Throws(Of MySqlException)(Function() App.Database2.QueryHelper.ReadReportRow("1")).Number)
        ' The Access store's statements go to SQLite through the stand-in, which refuses the empty one.
        Assert.ThrowsAny(Of Common.DbException)(Function() Database.OleDbDataHelper.CheckRecordExists(1))
    End Sub

    ''' <summary>
    ''' LoadRecord maps the fourteen selected columns by position; in this call the only NULL text
    ''' columns are the fifth and tenth, and Notes and Comment both come back empty, so those two
    ''' columns are read with a NULL-to-empty rule.
    ''' </summary>
    <Fact>
    Public Sub RecordRepositoryReadsANullTextColumnAsEmptyAndClosesItsReaderWhenAConversionFails()
        ' The key is joined between two hidden (empty) texts, so here it is the whole statement.
        Dim record As App.Records.Record = App.Data.RecordRepository.LoadRecord("SELECT 7, NOW(), 'pen', 'p1', NULL, 1, 2, 3, 4, NULL, 'r', 'd', 'ref', 's'")
        ' 7L makes the expected value a Long, the type the Id comparison needs.
        Assert.Equal(7L, record.Id)
        Assert.Equal("pen", record.Name)
        Assert.Equal("", record.Notes)
        Assert.Equal("", record.Comment)
        ' Here the sixth column, which held 1 above, is NULL while the fifth and tenth hold text,
        ' so the numeric conversion throws; a MySQL connection accepts no new command while a
        ' reader stays open, so the FillTable below only succeeds if LoadRecord closed its reader
        ' on the way out.
        Assert.Throws(Of InvalidCastException)(Function() App.Data.RecordRepository.LoadRecord("SELECT 7, NOW(), 'pen', 'p1', 'n', NULL, 2, 3, 4, 'c', 'r', 'd', 'ref', 's'"))
        ' The shared connection still runs the next statement.
        Assert.Equal(1, App.Data.RecordRepository.FillTable("SELECT 1 AS a", "t", Maintenance.SetupHelpers.MySqlStore.GetStoreValue()).Rows.Count)
    End Sub

    ''' <summary>
    ''' Each helper gets parameters for its own engine; the second half gives the MySQL and OleDb
    ''' helpers live connections from settings stores, so IsConnectionOpen and TryClose are checked
    ''' on open connections too.
    ''' </summary>
    <Fact>
    Public Sub ConnectionHelpersCantMakeTheirHiddenConnectionStringsAndReportAndCloseAnOpenConnection()
        ' GetTempFileName creates an empty file that serves as the Access data source path; it is
        ' deleted at the end only if every assertion before that passes.
        Dim file As String = Path.GetTempFileName()
        Dim mysql As New DataAccess.MySql.MySqlHelper, oledb As New DataAccess.OleDb.OleDbHelper, sqlServer As New DataAccess.SqlServer.SqlServerHelper
        mysql.SetConnectionParameters("localhost", "app", "app", "app", "3306")
        oledb.BuildConnectionString(file, "")
        sqlServer.SetConnectionParameters("localhost", "app", "sa", "app", "1433")
        ' The key names are hidden texts, so the joined values are no connection string, and making
        ' the connection throws before the Try that turns a failed Open into False.
        Assert.Throws(Of ArgumentException)(Function() mysql.TestConnection())
        Assert.Throws(Of ArgumentException)(Function() oledb.TestConnection())
        Assert.Throws(Of ArgumentException)(Function() oledb.OpenWithCredentials(file, ""))
        Assert.Throws(Of ArgumentException)(Function() sqlServer.TestConnection())
        ' With no open connection behind it, the SQL Server helper reports closed and TryClose
        ' gives False.
        Assert.False(sqlServer.IsConnectionOpen())
        Assert.False(sqlServer.TryClose())
        ' IsConnectionOpen only reports; TryClose closes.
        Dim mysqlStore As New AppSettings.SettingsStore(Storage.LoadMode.Database), accessStore As New AppSettings.SettingsStore(Storage.LoadMode.Database)
        ' Configure takes the shared MySQL settings, and GetStoreValue must then hand over a
        ' connection that is already open, as the first True below requires.
        mysqlStore.Configure(Maintenance.SetupHelpers.MySqlSettings)
        ' The Jet provider string points at the temp file; the store's connection must also report
        ' open for the OleDb check below.
        accessStore.Configure("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
        mysql.Connection = mysqlStore.GetStoreValue()
        oledb.Connection = accessStore.GetStoreValue()
        ' Array elements are evaluated left to right, so the last IsConnectionOpen sees the effect
        ' of TryClose: open, closed successfully, then closed.
        Assert.Equal({True, True, False}, {mysql.IsConnectionOpen(), mysql.TryClose(), mysql.IsConnectionOpen()})
        Assert.Equal({True, True, False}, {oledb.IsConnectionOpen(), oledb.TryClose(), oledb.IsConnectionOpen()})
        System.IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' ExportTable must throw before it creates the .xls file, and LoadTableFromFile must read a
    ''' workbook written here with NPOI, taking row 0 as column names and the later rows as data.
    ''' </summary>
    <Fact>
    Public Sub ExportTableStopsAtTheHiddenSheetNameAndAWorkbookReadsBackIntoATable()
        Dim table As New DataTable
        table.Columns.Add("Name")
        table.Columns.Add("Price")
        table.Rows.Add("pen", "2.5")
        Dim grid As New DataGridView With {.DataSource = table}
        ' A fresh name with no extension lets the same base name serve for the refused .xls export
        ' and, bare, for the workbook.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Assert.Throws(Of ArgumentException)(Function() DataExport.ExcelExporter.ExportTable(grid, file & ".xls"))
        Assert.False(System.IO.File.Exists(file & ".xls"))
        ' The extension checks compare with hidden texts: a file without one is read as .xlsx, an .xls is refused with a message.
        Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim sheet = book.CreateSheet("S")
        ' Row 0 holds the column names and row 1 the single data row, both taken from the
        ' DataTable: (0,0) Name, (0,1) Price, (1,0) pen, (1,1) 2.5.
        For r As Integer = 0 To 1
            For c As Integer = 0 To 1
                ' A row is created only when c is 0, so each row exists before its cells are added
                ' and the second cell is not given a new, empty row.
                If c = 0 Then sheet.CreateRow(r)
                sheet.GetRow(r).CreateCell(c).SetCellValue(If(r = 0, table.Columns(c).ColumnName, CStr(table.Rows(0)(c))))
            Next
        Next
        ' FileMode.Create truncates any existing file, and the Using closes the stream so that
        ' LoadTableFromFile can open the file afterwards.
        Using stream As New FileStream(file, FileMode.Create)
            book.Write(stream)
        End Using
        Dim ok As Boolean
        ' ok starts False and is passed by reference, so the next assertion holds only if the call
        ' itself sets it.
        Dim back As DataTable = DataExport.ExcelExporter.LoadTableFromFile(file, ok)
        Assert.True(ok)
        Assert.Equal({"Name", "Price"}, back.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
        ' Both cells were written as strings, so 2.5 comes back as the text "2.5", not as a
        ' number.
        Assert.Equal(New Object() {"pen", "2.5"}, back.Rows.Cast(Of DataRow)().Single().ItemArray)
        ' LoadGridSafely refuses the .xls name with exactly one message and returns False, and it
        ' also clears the grid's earlier DataSource, as the next line checks.
        Assert.Single(Closing(Of MessageDialog)(Sub() Assert.False(DataExport.ExcelExporter.LoadGridSafely(grid, file & ".xls"))))
        Assert.Null(grid.DataSource)
        System.IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' An empty grid is refused with one message; once a row exists, ExportGrid gets as far as
    ''' showing a form, the save dialog of the test name, and returns False when that form is
    ''' closed.
    ''' </summary>
    <Fact>
    Public Sub ExportGridRefusesAnEmptyGridWithAMessageAndWritesNothingWhenTheSaveDialogIsCancelled()
        Dim table As New DataTable
        table.Columns.Add("Name")
        Dim grid As New DataGridView With {.DataSource = table}
        Assert.Single(Closing(Of MessageDialog)(Sub() Assert.False(DataExport.ExcelExporter.ExportGrid(grid))))
        table.Rows.Add("pen")
        Assert.Single(Closing(Of Form)(Sub() Assert.False(DataExport.ExcelExporter.ExportGrid(grid))))
    End Sub

    ''' <summary>
    ''' The plain text has non-ASCII characters, so the round trip also covers the text encoding;
    ''' decrypting with another key must raise CryptographicException rather than return some text.
    ''' </summary>
    <Fact>
    Public Sub StringEncryptorRoundTripsForItsKeyAndRefusesAnotherKey()
        Dim secret As String = New Cryptography.StringEncryptor("key").Encrypt("secret 密码")
        Assert.Equal("secret 密码", New Cryptography.StringEncryptor("key").Decrypt(secret))
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Function() New Cryptography.StringEncryptor("other").Decrypt(secret))
    End Sub

    ''' <summary>
    ''' HashFile and HashString must give the same digest for the same three characters, written as
    ''' dash-separated upper-case hex pairs; once the file is gone, HashFile returns an empty string
    ''' instead of throwing.
    ''' </summary>
    <Fact>
    Public Sub Md5HasherHashesAFileAndGivesEmptyForAMissingOne()
        Dim file As String = Path.GetTempFileName()
        System.IO.File.WriteAllText(file, "abc")
        Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", FileHashing.Md5Hasher.HashFile(file))
        Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", FileHashing.Md5Hasher.HashString("abc"))
        System.IO.File.Delete(file)
        Assert.Equal("", FileHashing.Md5Hasher.HashFile(file))
    End Sub

    ''' <summary>
    ''' Each new StringTable reads Mode from the settings, which the language test relies on for
    ''' mode 2; the 3 set here is not kept, so the next table falls back to 1.
    ''' </summary>
    <Fact>
    Public Sub StringTableFallsBackToOneForAnOutOfRangeMode()
        UseNewSettings()
        Dim table As New App.Text.StringTable
        Assert.Equal(1, table.Mode)
        table.Mode = 3
        Assert.Equal(1, New App.Text.StringTable().Mode)
    End Sub

    ''' <summary>
    ''' A notice is sent only when SavedValue actually changes: the second assignment of the same
    ''' name sends nothing, so exactly one entry is collected, and a new SkinLoader reads the saved
    ''' name back.
    ''' </summary>
    <Fact>
    Public Sub SkinLoaderSavesAChangedNameWithANoticeAndGivesTheDefaultColourForAMissingSkin()
        UseNewSettings()
        Dim notices As New List(Of String)
        Dim notice As New Notifications.DialogHost.ResultCallback(AddressOf notices.Add)
        Maintenance.SetupHelpers.NoticeHost.AddResultCallback(notice)
        Dim loader As New App.Skinning.SkinLoader
        loader.SavedValue = "missing"
        loader.SavedValue = "missing"
        ' The callback is removed before the assertions so that notices from other code cannot
        ' reach this list afterwards.
        Maintenance.SetupHelpers.NoticeHost.RemoveResultCallback(notice)
        Assert.Equal({"missing"}, notices)
        Assert.Equal("missing", New App.Skinning.SkinLoader().SavedValue)
        ' No skin is named missing, so GetColor(1) must give this fixed default colour.
        Assert.Equal(Color.FromArgb(249, 252, 252), loader.GetColor(1))
    End Sub

End Class

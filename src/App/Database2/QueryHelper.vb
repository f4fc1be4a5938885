' Builds SQL text from stored resource strings plus escaped or formatted user values, runs it on a
' MySQL connection obtained from the settings store, and returns the result as a DataTable, a
' yes/no answer or a TimeRecord. The three public query methods follow the same path: get a
' connection through CreateConnection, assemble the statement with GetText and a concatenation
' helper, then hand it to the adapter or reader wrappers further down. Each wrapper takes and
' returns Object and casts inside, so passing the wrong runtime type fails with
' InvalidCastException at the cast rather than at compile time.
Imports MySql.Data.MySqlClient

Namespace App.Database2
    Friend Partial Class QueryHelper

        ''' <summary>
        ''' Construction runs the shared Initialize step and then passes the new instance to
        ''' RegisterInstance; the shared query methods can also be called without any instance.
        ''' </summary>
        Public Sub New()
            Initialize()
            RegisterInstance(Me)
        End Sub

        ''' <summary>
        ''' The statement is five pieces joined in order: resource text, the start date, resource
        ''' text, the end date, resource text. Both dates use the same format pattern from resource
        ''' 12484.
        ''' </summary>
        Public Shared Function GetReportTable(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable '按照业务日期对业务进行时间筛选
            Dim connection As MySqlConnection
            Dim parts As String()
            Dim sql As String
            Dim tableName As String
            Dim result As DataTable

            connection = DirectCast(CreateConnection(Maintenance.SetupHelpers.MySqlStore), MySqlConnection) '连接到MySql客户端
            ' New String(4) allocates indexes 0 through 4, which is five slots, one for each piece
            ' filled below.
            parts = New String(4) {}
            parts(0) = DirectCast(GetText(25130), String)
            parts(1) = DirectCast(FormatValue(GetPickerDate(startPicker), GetText(12484)), String)
            parts(2) = DirectCast(GetText(12730), String)
            parts(3) = DirectCast(FormatValue(GetPickerDate(endPicker), GetText(12484)), String)
            parts(4) = DirectCast(GetText(3920), String)
            sql = DirectCast(JoinParts(parts), String) '拼接字符串
            tableName = DirectCast(GetText(12748), String)
            ' The result table is named by resource 12748, and FillDataTable looks the table up
            ' under that same name after filling.
            result = DirectCast(LoadTable(sql, tableName, connection), DataTable)
            Return result
        End Function

        ''' <summary>
        ''' Fills a fresh DataSet under the given table name and returns that table. If anything in
        ''' the try block throws, the exception is dropped and the empty DataTable created
        ''' beforehand is returned, so both a failed query and a query with no rows reach the caller
        ''' as a table without rows.
        ''' </summary>
        Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable '执行查询
            Dim command As MySqlCommand
            Dim adapter As MySqlDataAdapter
            Dim ds As DataSet
            Dim table As DataTable
            Dim result As DataTable
            Dim commandText As String

            adapter = New MySqlDataAdapter
            ds = New DataSet
            table = New DataTable
            commandText = DirectCast(sql, String)
            ' The SQL text is used exactly as passed in, with no parameters added here.
            command = New MySqlCommand(commandText, DirectCast(connection, MySqlConnection))
            Try
                AssignSelectCommand(adapter, command)
                FillDataSet(adapter, ds, tableName)
                ' Fill stores the rows under tableName, and this lookup reads them back by that
                ' name; DataTableCollection's string indexer returns Nothing when no table has
                ' that name.
                table = DirectCast(GetTableByName(GetTables(ds), tableName), DataTable)
                result = table
            Catch ex As Exception
                result = table
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Only the first Read call is checked, so any number of matching rows, one or many, gives
        ''' True.
        ''' </summary>
        Public Shared Function RecordExists(ByVal key As Object) As Boolean '判断数据库中是否有这个业务的数据
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim exists As Boolean
            Dim sql As String
            Dim hasRow As Boolean

            connection = DirectCast(CreateConnection(Maintenance.SetupHelpers.MySqlStore), MySqlConnection)
            ' The key goes through CStr and MySqlHelper.EscapeString before it is placed between
            ' two resource strings, so quotes inside it are escaped; for example, O'Neil becomes
            ' O\'Neil.
            sql = DirectCast(ConcatThree(GetText(25256), MySqlHelper.EscapeString(CStr(key)), GetText(3920)), String)
            command = New MySqlCommand(sql, connection)
            reader = DirectCast(RunReader(command), MySqlDataReader)
            ' Both branches close the reader before returning, which frees the connection for the
            ' next reader.
            hasRow = AdvanceReader(reader)
            If hasRow Then
                CloseReader(reader)
                exists = True
            Else
                CloseReader(reader)
                exists = False
            End If
            Return exists
        End Function

        ''' <summary>
        ''' Reads the first matching row into a TimeRecord. When no row matches, the newly
        ''' constructed record is still returned with none of its fields set here, so the return
        ''' value alone does not show a miss.
        ''' </summary>
        Public Shared Function ReadReportRow(ByVal key As Object) As App.Timing.TimeRecord
            Dim command As MySqlCommand
            Dim connection As MySqlConnection
            Dim reader As MySqlDataReader
            Dim result As App.Timing.TimeRecord
            Dim record As App.Timing.TimeRecord
            Dim sql As String
            Dim hasRow As Boolean

            record = New App.Timing.TimeRecord
            connection = DirectCast(CreateConnection(Maintenance.SetupHelpers.MySqlStore), MySqlConnection)
            sql = DirectCast(ConcatThree(GetText(25322), MySqlHelper.EscapeString(CStr(key)), GetText(3920)), String)
            command = New MySqlCommand(sql, connection)
            reader = DirectCast(RunReader(command), MySqlDataReader)
            hasRow = AdvanceReader(reader)
            If hasRow Then
                ' Columns are read by position 0 through 5, so the query in resource 25322 must
                ' return them in this order: counter, notes, label, description, start time, end
                ' time.
                record.Counter = ToInt64Value(GetReaderValue(reader, 0))
                record.Notes = ToStringValue(GetReaderValue(reader, 1))
                record.Label = ToStringValue(GetReaderValue(reader, 2))
                record.Description = ToStringValue(GetReaderValue(reader, 3))
                record.StartTime = ToDateValue(GetReaderValue(reader, 4))
                record.EndTime = ToDateValue(GetReaderValue(reader, 5))
                CloseReader(reader)
                result = record
            Else
                CloseReader(reader)
                result = record
            End If
            Return result
        End Function

        Friend Shared Sub Initialize()
            Bootstrap.Bootstrapper.jus()
        End Sub

        ''' <summary>
        ''' Each caller casts the value returned by GetStoreValue to MySqlConnection, so the store
        ''' must yield one.
        ''' </summary>
        Friend Shared Function CreateConnection(ByVal store As Object) As Object
            Return DirectCast(store, AppSettings.SettingsStore).GetStoreValue()
        End Function

        Friend Shared Function GetText(ByVal id As Integer) As Object
            Return ResourceTable.ResourceStrings.jsj(id)
        End Function

        Friend Shared Function GetPickerDate(ByVal picker As Object) As Date
            Return DirectCast(picker, DateTimePicker).Value
        End Function

        ''' <summary>
        ''' Uses Visual Basic's Format, which for a Date treats the pattern as a date format string
        ''' and returns a String.
        ''' </summary>
        Friend Shared Function FormatValue(ByVal value As Object, ByVal pattern As Object) As Object
            Return Format(value, DirectCast(pattern, String))
        End Function

        Friend Shared Function JoinParts(ByVal parts As Object) As Object
            Return String.Concat(DirectCast(parts, String()))
        End Function

        Friend Shared Function LoadTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As Object
            Return FillDataTable(sql, tableName, connection)
        End Function

        Friend Shared Sub AssignSelectCommand(ByVal adapter As Object, ByVal command As Object)
            DirectCast(adapter, MySqlDataAdapter).SelectCommand = DirectCast(command, MySqlCommand)
        End Sub

        Friend Shared Function FillDataSet(ByVal adapter As Object, ByVal ds As Object, ByVal tableName As Object) As Integer
            ' DbDataAdapter.Fill runs the select command and creates or fills the table with the
            ' given name in the DataSet; FillDataTable ignores the row count returned here.
            Return DirectCast(adapter, System.Data.Common.DbDataAdapter).Fill(DirectCast(ds, DataSet), DirectCast(tableName, String))
        End Function

        Friend Shared Function GetTables(ByVal ds As Object) As Object
            Return DirectCast(ds, DataSet).Tables
        End Function

        Friend Shared Function GetTableByName(ByVal tables As Object, ByVal tableName As Object) As Object
            Return DirectCast(tables, DataTableCollection)(DirectCast(tableName, String))
        End Function

        ''' <summary>
        ''' Each piece is cast to String before concatenation; String.Concat treats a Nothing piece
        ''' as empty.
        ''' </summary>
        Friend Shared Function ConcatThree(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
            Return String.Concat(DirectCast(first, String), DirectCast(second, String), DirectCast(third, String))
        End Function

        Friend Shared Function RunReader(ByVal command As Object) As Object
            Return DirectCast(command, MySqlCommand).ExecuteReader()
        End Function

        ''' <summary>
        ''' Read returns False once no rows remain; the callers here call it only once, so only the
        ''' first row is ever read.
        ''' </summary>
        Friend Shared Function AdvanceReader(ByVal reader As Object) As Boolean
            Return DirectCast(reader, MySqlDataReader).Read()
        End Function

        Friend Shared Sub CloseReader(ByVal reader As Object)
            DirectCast(reader, MySqlDataReader).Close()
        End Sub

        Friend Shared Function GetReaderValue(ByVal reader As Object, ByVal index As Integer) As Object
            Return DirectCast(reader, MySqlDataReader).GetValue(index)
        End Function

        ''' <summary>
        ''' These converters use CLng, CStr and CDate, which accept any convertible value, such as a
        ''' numeric string, and not only the exact column type.
        ''' </summary>
        Friend Shared Function ToInt64Value(ByVal value As Object) As Long
            Return CLng(value)
        End Function

        Friend Shared Function ToStringValue(ByVal value As Object) As Object
            Return CStr(value)
        End Function

        Friend Shared Function ToDateValue(ByVal value As Object) As Date
            Return CDate(value)
        End Function

        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub

    End Class
End Namespace

Imports System.Text
Imports App.Timing
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Imports Maintenance

Namespace App.Reporting
''' <summary>
''' Shared query helpers; each public method gets its MySQL connection from
''' SetupHelpers.MySqlStore.GetStoreValue and builds its SQL text from resource string fragments.
''' </summary>
Friend Class ReportLoader

    ''' <summary>
    ''' Both arguments are cast to DateTimePicker, so any other type throws InvalidCastException.
    ''' Both dates are formatted with the same resource format string and inserted into the SQL as
    ''' text rather than as parameters.
    ''' </summary>
    Public Shared Function BuildReportTable(ByVal time_start As Object, ByVal time_end As Object) As DataTable
        Dim conn As MySqlConnection
        conn = SetupHelpers.MySqlStore.GetStoreValue()

        Dim sql_str As String
        sql_str = ResourceTable.ResourceStrings.GetString(24898) & Format(CType(time_start, DateTimePicker).Value, ResourceTable.ResourceStrings.GetString(12484)) & ResourceTable.ResourceStrings.GetString(12730) & Format(CType(time_end, DateTimePicker).Value, ResourceTable.ResourceStrings.GetString(12484)) & ResourceTable.ResourceStrings.GetString(3920)

        Dim table_name As String
        table_name = ResourceTable.ResourceStrings.GetString(12748)

        BuildReportTable = FillTable(sql_str, table_name, conn)
    End Function

    ''' <summary>
    ''' Fills a DataSet under table_name and returns the table stored under that name.
    ''' </summary>
    Public Shared Function FillTable(ByVal sql_str As Object, ByVal table_name As Object, ByVal conn As Object) As DataTable
        Dim da As MySqlDataAdapter
        da = New MySqlDataAdapter()

        Dim ds As DataSet
        ds = New DataSet()

        Dim table As DataTable
        table = New DataTable()

        Dim sql As String
        sql = sql_str

        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sql, conn)

        Try
            da.SelectCommand = cmd

            da.Fill(ds, table_name)

            table = ds.Tables(table_name)

            FillTable = table
        Catch e As Exception
            ' On any exception, the empty DataTable created above is returned, so callers cannot
            ' tell a failed query from one with no rows.
            FillTable = table
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the query yields at least one row. The reader is closed on both branches
    ''' before returning, and a failure in ExecuteReader propagates to the caller.
    ''' </summary>
    Public Shared Function CheckExists(ByVal goods_id As Object) As Boolean
        Dim conn As MySqlConnection
        conn = SetupHelpers.MySqlStore.GetStoreValue()

        Dim sql_str As String
        sql_str = ResourceTable.ResourceStrings.GetString(24990) & "@goods_id" & ResourceTable.ResourceStrings.GetString(3920)

        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sql_str, conn)
        ' The id is bound as a parameter, and the placeholder name must match the text spliced
        ' into sql_str above.
        cmd.Parameters.AddWithValue("@goods_id", goods_id)

        Dim reader As MySqlDataReader
        reader = cmd.ExecuteReader()

        If reader.Read() Then
            reader.Close()
            CheckExists = True
        Else
            reader.Close()
            CheckExists = False
        End If
    End Function

    ''' <summary>
    ''' When no row matches, the new record is returned with its defaults: goods_id 0, user and
    ''' remark empty.
    ''' </summary>
    Public Shared Function ReadRecord(ByVal goods_id As Object) As ReportRecord
        Dim record As ReportRecord
        record = New ReportRecord()

        Dim conn As MySqlConnection
        conn = SetupHelpers.MySqlStore.GetStoreValue()

        Dim sql_str As String
        sql_str = ResourceTable.ResourceStrings.GetString(25054) & "@goods_id" & ResourceTable.ResourceStrings.GetString(3920)

        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(sql_str, conn)
        cmd.Parameters.AddWithValue("@goods_id", goods_id)

        Dim reader As MySqlDataReader
        reader = cmd.ExecuteReader()

        If reader.Read() Then
            ' Columns are read by position 0, 1 and 2; a DBNull value makes CLng or CStr throw,
            ' and Finally still closes the reader.
            Try
                record.goods_id = CLng(reader.GetValue(0))
                record.user = CStr(reader.GetValue(1))
                record.remark = CStr(reader.GetValue(2))
            Finally
                reader.Close()
            End Try
            ReadRecord = record
        Else
            reader.Close()
            ReadRecord = record
        End If
    End Function

End Class
End Namespace

Namespace App.Data
''' <summary>
''' Every method here is Shared, so callers use it without an instance. LoadTable, Exists and
''' LoadRecord take their connection from MySqlStore.GetStoreValue, while FillTable and SaveRecord
''' use the connection passed in.
''' </summary>
Class RecordRepository
    ''' <summary>
    ''' dtpStart and dtpEnd are untyped and are cast to DateTimePicker below, so passing any other
    ''' object throws InvalidCastException there.
    ''' </summary>
    Public Shared Function LoadTable(dtpStart, dtpEnd) As DataTable
        Dim cnn As MySql.Data.MySqlClient.MySqlConnection
        Dim dt As DataTable
        Dim tblName As String
        Dim sqlstr As String
        cnn = Maintenance.SetupHelpers.MySqlStore.GetStoreValue()
        ' str(4) gives five slots, 0 to 4, joined in order: fixed text, start date, fixed text,
        ' end date, fixed text.
        Dim str(4) As String
        str(0) = ResourceTable.ResourceStrings.jsj(19052)
        ' Both dates use the same resource format string that Record's CreatedAt default uses, and
        ' they go into the SQL as literal text rather than as parameters.
        str(1) = Format(CType(dtpStart, DateTimePicker).Value, ResourceTable.ResourceStrings.jsj(12484))
        str(2) = ResourceTable.ResourceStrings.jsj(12730)
        str(3) = Format(CType(dtpEnd, DateTimePicker).Value, ResourceTable.ResourceStrings.jsj(12484))
        str(4) = ResourceTable.ResourceStrings.jsj(3920)
        sqlstr = String.Concat(str)
        tblName = ResourceTable.ResourceStrings.jsj(12748)
        ' A failure inside FillTable comes back as an empty table, not as an exception.
        dt = FillTable(sqlstr, tblName, cnn)
        Return dt
    End Function
    ''' <summary>
    ''' sql, tableName and cnn are untyped; tableName is read with CStr as the DataSet table name,
    ''' and cnn is handed to the command as it is.
    ''' </summary>
    Public Shared Function FillTable(sql, tableName, cnn) As DataTable
        Dim adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim sqlstr As String = sql
        Dim command As New MySql.Data.MySqlClient.MySqlCommand(sqlstr, cnn)
        Try
            adapter.SelectCommand = command
            ' Fill opens cnn itself if it is closed and returns it to that state afterwards, so
            ' callers of FillTable need not open it.
            adapter.Fill(ds, CStr(tableName))
            ' The table is looked up by the same name Fill used, so it is the one just filled.
            dt = ds.Tables(CStr(tableName))
            Return dt
        Catch ex As Exception
            ' Any exception returns the empty DataTable created at the start, so an error and a
            ' query with no rows look the same to the caller.
            Return dt
        End Try
    End Function
    ''' <summary>
    ''' sql is a fragment placed between two fixed resource texts, not a whole statement.
    ''' </summary>
    Public Shared Function Exists(sql) As Boolean
        Dim cnn As MySql.Data.MySqlClient.MySqlConnection
        Dim sqlstr As String
        Dim flg As Boolean
        cnn = Maintenance.SetupHelpers.MySqlStore.GetStoreValue()
        sqlstr = ResourceTable.ResourceStrings.jsj(19260) & CStr(sql) & ResourceTable.ResourceStrings.jsj(3920)
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        command = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, cnn)
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        ' ExecuteReader needs cnn to be open already, because nothing in this method opens it.
        reader = command.ExecuteReader
        ' Only the first Read is tested, so one matching row and many matching rows both give
        ' True.
        If reader.Read Then
            flg = True
        Else
            flg = False
        End If
        reader.Close()
        Return flg
    End Function
    ''' <summary>
    ''' As in Exists, sql is a fragment wrapped in fixed text. The query must return at least 14
    ''' columns, in the order they are read below.
    ''' </summary>
    Public Shared Function LoadRecord(sql) As App.Records.Record
        Dim cnn As MySql.Data.MySqlClient.MySqlConnection
        Dim sqlstr As String
        Dim record As App.Records.Record
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader
        ' The Record is created before the query, so when no row matches the caller gets its
        ' defaults: Id 0, CreatedAt the current time and empty text fields.
        record = New App.Records.Record()
        cnn = Maintenance.SetupHelpers.MySqlStore.GetStoreValue()
        sqlstr = ResourceTable.ResourceStrings.jsj(19328) & CStr(sql) & ResourceTable.ResourceStrings.jsj(3920)
        command = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, cnn)
        reader = command.ExecuteReader
        ' A NULL text column reads as "", as in a new Record; the reader is closed even when a
        ' conversion throws, so the shared connection can run the next command.
        Try
            If reader.Read Then
                ' CLng, CDate and CDbl throw on a NULL column, unlike the text fields, which go
                ' through ToString.
                record.Id = CLng(reader.GetValue(0))
                record.CreatedAt = CDate(reader.GetValue(1))
                record.Name = reader.GetValue(2).ToString()
                record.Code = reader.GetValue(3).ToString()
                record.Notes = reader.GetValue(4).ToString()
                record.Weight = CDbl(reader.GetValue(5))
                record.Price = CDbl(reader.GetValue(6))
                record.Discount = CDbl(reader.GetValue(7))
                record.Tax = CDbl(reader.GetValue(8))
                record.Comment = reader.GetValue(9).ToString()
                record.Remarks = reader.GetValue(10).ToString()
                record.Description = reader.GetValue(11).ToString()
                record.Reference = reader.GetValue(12).ToString()
                record.Status = reader.GetValue(13).ToString()
            End If
        Finally
            reader.Close()
        End Try
        Return record
    End Function
    ''' <summary>
    ''' record is untyped and is cast to Record for each value. cnn comes from the caller and must
    ''' be open.
    ''' </summary>
    Public Shared Function SaveRecord(record, cnn) As Boolean
        Dim command As MySql.Data.MySqlClient.MySqlCommand
        Dim parlist() As MySql.Data.MySqlClient.MySqlParameter

        Dim sql As String = ResourceTable.ResourceStrings.jsj(19520)
        ' ReDim parlist(12) gives 13 slots, 0 to 12, one per saved field; Id is not among them.
        ReDim parlist(12)

        parlist(0) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(15202), MySql.Data.MySqlClient.MySqlDbType.DateTime)
        parlist(1) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13506), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(2) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13520), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(3) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13534), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(4) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13548), MySql.Data.MySqlClient.MySqlDbType.Decimal)
        parlist(5) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13558), MySql.Data.MySqlClient.MySqlDbType.Decimal)
        parlist(6) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13572), MySql.Data.MySqlClient.MySqlDbType.Decimal)
        parlist(7) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13584), MySql.Data.MySqlClient.MySqlDbType.Decimal)
        parlist(8) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13598), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(9) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13612), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(10) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13626), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(11) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(13640), MySql.Data.MySqlClient.MySqlDbType.VarChar)
        parlist(12) = New MySql.Data.MySqlClient.MySqlParameter(ResourceTable.ResourceStrings.jsj(19852), MySql.Data.MySqlClient.MySqlDbType.VarChar)

        command = New MySql.Data.MySqlClient.MySqlCommand(sql, cnn)
        If parlist IsNot Nothing Then
            ' parlist still refers to the same parameter objects, so setting their Value after
            ' AddRange still reaches the command.
            command.Parameters.AddRange(parlist)
        End If

        parlist(0).Value = CType(record, App.Records.Record).CreatedAt
        parlist(1).Value = CType(record, App.Records.Record).Name
        parlist(2).Value = CType(record, App.Records.Record).Code
        parlist(3).Value = CType(record, App.Records.Record).Notes
        ' The four Double fields are assigned to parameters declared as Decimal.
        parlist(4).Value = CType(record, App.Records.Record).Weight
        parlist(5).Value = CType(record, App.Records.Record).Price
        parlist(6).Value = CType(record, App.Records.Record).Discount
        parlist(7).Value = CType(record, App.Records.Record).Tax
        parlist(8).Value = CType(record, App.Records.Record).Comment
        parlist(9).Value = CType(record, App.Records.Record).Remarks
        parlist(10).Value = CType(record, App.Records.Record).Description
        parlist(11).Value = CType(record, App.Records.Record).Reference
        parlist(12).Value = CType(record, App.Records.Record).Status

        ' Returns True when the statement changed at least one row and False on zero rows; a
        ' database error throws instead of returning False.
        If command.ExecuteNonQuery > 0 Then
            Return True
        End If
        Return False
    End Function
End Class
End Namespace

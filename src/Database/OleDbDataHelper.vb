Imports System.Data.OleDb

Namespace Database
    Partial Friend Class OleDbDataHelper

        ''' <summary>
        ''' The bootstrap call runs first, and only then is the new instance passed to
        ''' RegisterInstance. Every other member is Shared, so nothing else in this class depends on
        ''' an instance being built.
        ''' </summary>
        Public Sub New()
            Bootstrap.Bootstrapper.jus()
            RegisterInstance(Me)
        End Sub

        ''' <summary>
        ''' Both arguments must be DateTimePicker controls, or the casts throw InvalidCastException.
        ''' The query text is five pieces joined in order: a prefix, the start date, a middle piece,
        ''' the end date and a suffix. Both dates are written into the SQL as text using the same
        ''' format pattern, not passed as parameters. The table is then filled through FillTable.
        ''' </summary>
        Public Shared Function QueryByDateRange(ByVal startPicker As Object, ByVal endPicker As Object) As DataTable
            Dim result As DataTable
            Dim tableName As String
            Dim conn As OleDbConnection
            ' Every method here takes its connection from AccessStore and never opens or closes
            ' it. ExecuteReader, ExecuteNonQuery and ExecuteScalar need it already open, while an
            ' adapter's Fill opens a closed connection and closes it again itself.
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            Dim sqstr1 As String
            Dim strsql(4) As String
            strsql(0) = LookupString(17558)
            strsql(1) = Format(CType(startPicker, DateTimePicker).Value, LookupString(12484))
            strsql(2) = LookupString(14628)
            strsql(3) = Format(CType(endPicker, DateTimePicker).Value, LookupString(12484))
            strsql(4) = LookupString(17746)
            sqstr1 = String.Concat(strsql)
            tableName = LookupString(12748)
            result = FillTable(sqstr1, tableName, conn)
            Return result
        End Function

        ''' <summary>
        ''' Any exception from the command or Fill is caught, and the method then returns the empty
        ''' DataTable made before the Try. That table has no columns, so callers cannot tell a
        ''' failed query from an empty result. The command is built before the Try, so a failing
        ''' CStr or connection cast still propagates to the caller.
        ''' </summary>
        Public Shared Function FillTable(ByVal sqstr1 As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable
            Dim dataAdapter1 As OleDbDataAdapter
            Dim oleDbCommand1 As OleDbCommand
            Dim dstemp As DataSet
            Dim dttemp, result As DataTable
            Dim sqlstr As String
            dataAdapter1 = New OleDbDataAdapter()
            dstemp = New DataSet()
            dttemp = New DataTable()
            sqlstr = CStr(sqstr1)
            oleDbCommand1 = New OleDbCommand(sqlstr, CType(conn, OleDbConnection))
            Try
                dataAdapter1.SelectCommand = oleDbCommand1
                dataAdapter1.Fill(dstemp, CStr(tableName))
                ' Fill adds a table under the given name to the new DataSet, and this fetches that
                ' same table back by name. The result is a table owned by a throwaway DataSet.
                dttemp = dstemp.Tables(CStr(tableName))
                result = dttemp
            Catch ex As Exception
                result = dttemp
            End Try
            Return result
        End Function

        ''' <summary>
        ''' True when the query returns at least one row, and False otherwise. The reader is closed
        ''' on both branches before returning, which frees the shared connection for the next
        ''' command.
        ''' </summary>
        Public Shared Function CheckRecordExists(ByVal recordId As Object) As Boolean
            Dim result As Boolean
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim reader As OleDbDataReader
            Dim sql As String
            Dim hasRow As Boolean
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ' The single "?" is bound by position, because OLE DB ignores parameter names. The
            ' same tail fragment is used by ReadRecord and ClearOldRecords.
            sql = LookupString(17752) & "?" & LookupString(3920)
            ole = New OleDbCommand(sql, conn)
            ole.Parameters.AddWithValue("?", recordId)
            reader = ole.ExecuteReader()
            hasRow = reader.Read()
            If hasRow Then
                reader.Close()
                result = True
            Else
                reader.Close()
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Always returns a ProductInfo object, never Nothing. When no row matches, it is a freshly
        ''' constructed instance with its default values, so callers cannot tell "not found" from
        ''' the result alone; CheckRecordExists answers that separately.
        ''' </summary>
        Public Shared Function ReadRecord(ByVal recordId As Object) As App.Data.ProductInfo
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim sql As String
            Dim reader As OleDbDataReader
            Dim temp, rowdetail As App.Data.ProductInfo
            Dim hasRow As Boolean
            temp = New App.Data.ProductInfo()
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            sql = LookupString(17816) & "?" & LookupString(3920)
            ole = New OleDbCommand(sql, conn)
            ole.Parameters.AddWithValue("?", recordId)
            reader = ole.ExecuteReader()
            hasRow = reader.Read()
            If hasRow Then
                Try
                    ' Fields are read by ordinal 0 to 12, so the select list in the query must
                    ' keep exactly this column order. A DBNull in any column makes its CStr, CDbl,
                    ' CLng or CDate conversion throw InvalidCastException. In that case the
                    ' Finally still closes the reader, and the exception reaches the caller.
                    temp.Id = CLng(reader.GetValue(0))
                    temp.RecordDate = CDate(reader.GetValue(1))
                    temp.ItemId = CStr(reader.GetValue(2))
                    temp.Title = CStr(reader.GetValue(3))
                    temp.ShopName = CStr(reader.GetValue(4))
                    temp.Price = CDbl(reader.GetValue(5))
                    temp.Sales = CDbl(reader.GetValue(6))
                    temp.ReviewCount = CDbl(reader.GetValue(7))
                    temp.Rating = CDbl(reader.GetValue(8))
                    temp.Category = CStr(reader.GetValue(9))
                    temp.Location = CStr(reader.GetValue(10))
                    temp.Remark = CStr(reader.GetValue(11))
                    temp.Url = CStr(reader.GetValue(12))
                Finally
                    reader.Close()
                End Try
                rowdetail = temp
            Else
                reader.Close()
                rowdetail = temp
            End If
            Return rowdetail
        End Function

        ''' <summary>
        ''' Twelve parameters are bound by position, so their order must match the placeholders in
        ''' the SQL text; the names looked up for them play no part in binding. Id is not among
        ''' them. Returns True when at least one row is affected.
        ''' </summary>
        Public Shared Function SaveRecord(ByVal record As Object) As Boolean
            Dim saved As Boolean
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim param(11) As OleDbParameter
            Dim sql As String
            Dim paramarr As OleDbParameter()
            sql = LookupString(17994)
            param(0) = New OleDbParameter(LookupString(18300), OleDbType.DBTimeStamp)
            param(1) = New OleDbParameter(LookupString(13506), OleDbType.VarChar)
            param(2) = New OleDbParameter(LookupString(13520), OleDbType.VarChar)
            param(3) = New OleDbParameter(LookupString(13534), OleDbType.VarChar)
            param(4) = New OleDbParameter(LookupString(13548), OleDbType.Decimal)
            param(5) = New OleDbParameter(LookupString(13558), OleDbType.Decimal)
            param(6) = New OleDbParameter(LookupString(13572), OleDbType.Decimal)
            param(7) = New OleDbParameter(LookupString(15216), OleDbType.Decimal)
            param(8) = New OleDbParameter(LookupString(13598), OleDbType.VarChar)
            param(9) = New OleDbParameter(LookupString(13612), OleDbType.VarChar)
            param(10) = New OleDbParameter(LookupString(13626), OleDbType.VarChar)
            param(11) = New OleDbParameter(LookupString(13640), OleDbType.VarChar)
            paramarr = param
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ole = New OleDbCommand(sql, conn)
            If paramarr IsNot Nothing Then
                ole.Parameters.AddRange(paramarr)
            End If
            With CType(record, App.Data.ProductInfo)
                ' Values are set after AddRange, which works because these are the same parameter
                ' objects now held in the command's collection. The index-to-property mapping must
                ' stay identical to the parameter types declared above: DBTimeStamp for the date,
                ' Decimal for the four numbers, VarChar for the text fields.
                paramarr(0).Value = .RecordDate
                paramarr(1).Value = .ItemId
                paramarr(2).Value = .Title
                paramarr(3).Value = .ShopName
                paramarr(4).Value = .Price
                paramarr(5).Value = .Sales
                paramarr(6).Value = .ReviewCount
                paramarr(7).Value = .Rating
                paramarr(8).Value = .Category
                paramarr(9).Value = .Location
                paramarr(10).Value = .Remark
                paramarr(11).Value = .Url
            End With
            ' ExecuteNonQuery returns the number of rows affected, so a statement that runs
            ' without error but touches no row yields False.
            If ole.ExecuteNonQuery() > 0 Then
                saved = True
            Else
                saved = False
            End If
            Return saved
        End Function

        ''' <summary>
        ''' Builds exactly the same twelve positional parameters as SaveRecord; only the SQL text
        ''' differs. No Id is bound, so which rows change depends only on that SQL text and these
        ''' twelve values. Returns True when at least one row is affected.
        ''' </summary>
        Public Shared Function UpdateRecord(ByVal record As Object) As Boolean
            Dim updated As Boolean
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim param(11) As OleDbParameter
            Dim sql As String
            Dim paramarr As OleDbParameter()
            sql = LookupString(18314)
            param(0) = New OleDbParameter(LookupString(18300), OleDbType.DBTimeStamp)
            param(1) = New OleDbParameter(LookupString(13506), OleDbType.VarChar)
            param(2) = New OleDbParameter(LookupString(13520), OleDbType.VarChar)
            param(3) = New OleDbParameter(LookupString(13534), OleDbType.VarChar)
            param(4) = New OleDbParameter(LookupString(13548), OleDbType.Decimal)
            param(5) = New OleDbParameter(LookupString(13558), OleDbType.Decimal)
            param(6) = New OleDbParameter(LookupString(13572), OleDbType.Decimal)
            param(7) = New OleDbParameter(LookupString(15216), OleDbType.Decimal)
            param(8) = New OleDbParameter(LookupString(13598), OleDbType.VarChar)
            param(9) = New OleDbParameter(LookupString(13612), OleDbType.VarChar)
            param(10) = New OleDbParameter(LookupString(13626), OleDbType.VarChar)
            param(11) = New OleDbParameter(LookupString(13640), OleDbType.VarChar)
            paramarr = param
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ole = New OleDbCommand(sql, conn)
            If paramarr IsNot Nothing Then
                ole.Parameters.AddRange(paramarr)
            End If
            With CType(record, App.Data.ProductInfo)
                paramarr(0).Value = .RecordDate
                paramarr(1).Value = .ItemId
                paramarr(2).Value = .Title
                paramarr(3).Value = .ShopName
                paramarr(4).Value = .Price
                paramarr(5).Value = .Sales
                paramarr(6).Value = .ReviewCount
                paramarr(7).Value = .Rating
                paramarr(8).Value = .Category
                paramarr(9).Value = .Location
                paramarr(10).Value = .Remark
                paramarr(11).Value = .Url
            End With
            If ole.ExecuteNonQuery() > 0 Then
                updated = True
            Else
                updated = False
            End If
            Return updated
        End Function

        ''' <summary>
        ''' The statement has two positional placeholders, for the date and then the filter text,
        ''' followed by the same tail fragment as the single-record queries. Returns True only if at
        ''' least one row is affected.
        ''' </summary>
        Public Shared Function ClearOldRecords(ByVal beforeDate As Date, ByVal filterText As Object) As Boolean
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim sql As String
            Dim strsql(4) As String
            strsql(0) = LookupString(18628)
            strsql(1) = "?"
            strsql(2) = LookupString(15606)
            strsql(3) = "?"
            strsql(4) = LookupString(3920)
            sql = String.Concat(strsql)
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ole = New OleDbCommand(sql, conn)
            ' The date and the filter text go as parameters, in the order of their places.
            ole.Parameters.AddWithValue("?", beforeDate)
            ole.Parameters.AddWithValue("?", filterText)
            If ole.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Takes two DateTimePicker controls, which must be of that type or the casts throw. It
        ''' formats the dates with the same pattern and middle fragment as QueryByDateRange, but
        ''' uses its own prefix and suffix. The dates go into the SQL as text. Returns True when the
        ''' statement affects any rows.
        ''' </summary>
        Public Shared Function RemoveRecord(ByVal startPicker As Object, ByVal endPicker As Object) As Boolean
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim sql As String
            Dim strsql(4) As String
            strsql(0) = LookupString(18690)
            strsql(1) = Format(CType(startPicker, DateTimePicker).Value, LookupString(12484))
            strsql(2) = LookupString(14628)
            strsql(3) = Format(CType(endPicker, DateTimePicker).Value, LookupString(12484))
            strsql(4) = LookupString(14646)
            sql = String.Concat(strsql)
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ole = New OleDbCommand(sql, conn)
            If ole.ExecuteNonQuery() > 0 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Forwards everything unchanged. pageCount and recordCount are ByRef through both this
        ''' method and FillPagedTable, so the caller receives the values BuildPagedTable writes.
        ''' </summary>
        Public Shared Function GetPagedTable(ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef pageCount As Integer, ByRef recordCount As Integer, ByVal whereClause As Object) As DataTable
            Return FillPagedTable(pageIndex, pageSize, pageCount, recordCount, whereClause)
        End Function

        ''' <summary>
        ''' Supplies the key field, field list, table name and order clause from fixed lookups,
        ''' leaving only the filter to the caller. Every exception is swallowed. In that case result
        ''' is never assigned and the method returns Nothing, while pageCount and recordCount keep
        ''' whatever was written before the failure.
        ''' </summary>
        Public Shared Function FillPagedTable(ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef pageCount As Integer, ByRef recordCount As Integer, ByVal whereClause As Object) As DataTable
            Dim result As DataTable
            Dim fieldList As String
            Try
                Dim tableName As String = LookupString(18768)
                fieldList = LookupString(18920)
                result = BuildPagedTable(pageIndex, pageSize, LookupString(8654), fieldList, tableName, whereClause, LookupString(19026), pageCount, recordCount)
            Catch ex As Exception
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Counts the matching rows, derives the page count, then builds one of three select
        ''' statements and fills a new DataTable from it. whereClause and orderClause are inserted
        ''' into the SQL text through String.Format.
        ''' </summary>
        Public Shared Function BuildPagedTable(ByVal pageIndex As Integer, ByVal pageSize As Integer, ByVal keyField As Object, ByVal fieldList As Object, ByVal tableName As Object, ByVal whereClause As Object, ByVal orderClause As Object, ByRef pageCount As Integer, ByRef recordCount As Integer) As DataTable
            Dim countCommand As OleDbCommand
            Dim selectCommand As OleDbCommand
            Dim adapter As OleDbDataAdapter
            Dim table As DataTable
            Dim result As DataTable
            Dim conn As OleDbConnection
            Dim tableText As String
            Dim firstPageSql As String
            Dim emptyPageSql As String
            Dim topCount As Integer
            Dim skipCount As Integer
            Dim pageSql As String
            Dim idList As String
            ' An index below 1 becomes 1, and a page size below 1 becomes 10. Both are ByVal, so
            ' the caller's own values stay unchanged.
            If pageIndex < 1 Then
                pageIndex = 1
            End If
            If pageSize < 1 Then
                pageSize = 10
            End If
            ' CStr of Nothing gives Nothing, which IsNullOrEmpty also catches, so an absent field
            ' list falls back to a fixed default. A missing order is built from keyField plus a
            ' fixed suffix.
            If String.IsNullOrEmpty(CStr(fieldList)) Then
                fieldList = LookupString(13966)
            End If
            If String.IsNullOrEmpty(CStr(orderClause)) Then
                orderClause = CStr(keyField) & LookupString(13972)
            End If
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ' The table name is wrapped once through a format pattern, and that text is reused by
            ' the count query and all three select branches.
            tableText = String.Format(LookupString(13986), tableName)
            countCommand = New OleDbCommand(String.Format(LookupString(14022), tableText, whereClause), conn)
            recordCount = Convert.ToInt32(countCommand.ExecuteScalar())
            ' Ceiling division. With 25 records and a size of 10, 25 Mod 10 = 5, so the count is
            ' 25 \ 10 + 1 = 3 pages. With 20 records it is exactly 2 pages, and with 0 records it
            ' is 0 pages.
            If recordCount Mod pageSize > 0 Then
                pageCount = recordCount \ pageSize + 1
            Else
                pageCount = recordCount \ pageSize
            End If
            ' Page 1 always takes this branch, even when pageCount is 0. It uses the top-N pattern
            ' with pageSize as N and the caller's filter.
            If pageIndex = 1 Then
                firstPageSql = String.Format(LookupString(15996), pageSize, fieldList, tableText, whereClause, orderClause)
                selectCommand = New OleDbCommand(firstPageSql, conn)
            ElseIf pageIndex > pageCount Then
                emptyPageSql = String.Format(LookupString(15996), pageSize, fieldList, tableText, LookupString(14308), orderClause)
                selectCommand = New OleDbCommand(emptyPageSql, conn)
            Else
                ' Example with pageIndex 3 and pageSize 10: topCount is 30 and skipCount is 20.
                ' The keys of the first 30 rows in the given order are read, the first 20 are
                ' skipped, and the remaining 10 or fewer form the key list. The page query then
                ' selects the field list for just those keys with the same order clause.
                topCount = pageSize * pageIndex
                skipCount = topCount - pageSize
                idList = GetIdList(String.Format(LookupString(15996), topCount, keyField, tableText, whereClause, orderClause), skipCount)
                pageSql = String.Format(LookupString(14330), fieldList, tableText, keyField, idList, orderClause)
                selectCommand = New OleDbCommand(pageSql, conn)
            End If
            adapter = New OleDbDataAdapter(selectCommand)
            table = New DataTable()
            adapter.Fill(table)
            result = table
            Return result
        End Function

        ''' <summary>
        ''' Reads the first column of each row with GetInt32, so the key column must be a 32-bit
        ''' integer or the read throws. Rows are skipped until skipCount drops below 1, and every
        ''' later key is appended after a separator fragment. The reader is disposed by Using even
        ''' if a read fails.
        ''' </summary>
        Private Shared Function GetIdList(ByVal sqlText As Object, ByVal skipCount As Integer) As String
            Dim ole As OleDbCommand
            Dim conn As OleDbConnection
            Dim result As String
            Dim temp As String
            conn = CType(Maintenance.SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
            ole = New OleDbCommand(CStr(sqlText), conn)
            temp = String.Empty
            Using reader As OleDbDataReader = ole.ExecuteReader()
                While reader.Read()
                    If skipCount < 1 Then
                        temp = temp & LookupString(6194) & reader.GetInt32(0).ToString() & ""
                    End If
                    skipCount = skipCount - 1
                End While
            End Using
            ' Drops the first character of the joined text, the separator in front of the first
            ' key. If no key were appended, temp would be empty and Substring(1) would throw
            ' ArgumentOutOfRangeException. The middle paging branch avoids this as long as the row
            ' count does not shrink between the count query and this read.
            result = temp.Substring(1)
            Return result
        End Function

        ''' <summary>
        ''' The body is empty, so the constructor's call to this has no effect in this class.
        ''' </summary>
        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub

        ''' <summary>
        ''' All SQL fragments, format patterns, table names and parameter names in this class come
        ''' through this lookup by integer id, converted with CStr. Changing an id therefore changes
        ''' the statement that is executed.
        ''' </summary>
        Friend Shared Function LookupString(ByVal id As Integer) As String
            Return CStr(ResourceTable.ResourceStrings.jsj(id))
        End Function

    End Class
End Namespace

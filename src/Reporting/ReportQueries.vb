Imports System.Data.OleDb
Imports Maintenance
Imports Scheduling
Imports ResourceTable

Namespace Reporting
Friend Class ReportQueries

    ''' <summary>
    ''' Builds a five-part SQL string from two DateTimePicker values and runs it through
    ''' FillTableWithAdapter. Each date is written as text with the format string from resource
    ''' 12484. Both arguments must be DateTimePicker instances, or DirectCast throws
    ''' InvalidCastException. Any query failure comes back as an empty DataTable, not as an
    ''' exception.
    ''' </summary>
    Public Shared Function LoadRecordTable(startPicker As Object, endPicker As Object) As DataTable
        Dim conn As OleDbConnection
        Dim objdr As DataTable
        Dim sqlstring As String, tablename As String
        Dim sqlparts() As String

        ' The connection comes from the shared store and is not opened here. ExecuteReader,
        ' ExecuteNonQuery, ExecuteScalar and Fill all run against it in this class.
        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        sqlparts = New String(4) {}
        sqlparts(0) = GetResourceString(14446)
        sqlparts(1) = Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(12484))
        sqlparts(2) = GetResourceString(14628)
        sqlparts(3) = Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(12484))
        sqlparts(4) = GetResourceString(14646)
        ' The dated range uses the same middle and closing pieces (14628, 14646) as DeleteRecord,
        ' so both methods work on the same date span for the same pickers.
        sqlstring = String.Concat(sqlparts)
        tablename = GetResourceString(12748)
        objdr = FillTableWithAdapter(sqlstring, tablename, conn)

        Return objdr
    End Function

    ''' <summary>
    ''' Fills a DataSet table named tableName with the query's rows and returns that table. If
    ''' anything throws, the catch hands back the empty DataTable created before the try, so a
    ''' caller cannot tell a failed query from one that matched no rows.
    ''' </summary>
    Public Shared Function FillTableWithAdapter(sql As Object, tableName As Object, connection As Object) As DataTable
        Dim objcmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim objdr As DataTable
        Dim result As DataTable
        Dim sqlstring As String

        da = New OleDbDataAdapter
        ds = New DataSet
        ' This empty table is the fallback result, so the function never returns Nothing.
        objdr = New DataTable
        sqlstring = DirectCast(sql, String)
        objcmd = New OleDbCommand(sqlstring, DirectCast(connection, OleDbConnection))
        Try
            da.SelectCommand = objcmd
            da.Fill(ds, DirectCast(tableName, String))
            objdr = ds.Tables(DirectCast(tableName, String))
            result = objdr
        Catch ex As Exception
            result = objdr
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reports whether the lookup query returns at least one row; only the first Read is checked.
    ''' The name is embedded through QuoteText.
    ''' </summary>
    Public Shared Function RecordExists(name As Object) As Boolean
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim dr As OleDbDataReader
        Dim sqlstring As String
        Dim found As Boolean
        Dim flag As Boolean

        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        sqlstring = GetResourceString(14654) & QuoteText(name) & GetResourceString(3920)
        objcmd = New OleDbCommand(sqlstring, conn)
        dr = objcmd.ExecuteReader()
        found = dr.Read()
        ' Both branches close the reader before returning, so it is not left open on the store's
        ' connection.
        If found Then
            dr.Close()
            flag = True
        Else
            dr.Close()
            flag = False
        End If
        Return flag
    End Function

    ''' <summary>
    ''' Loads the first matching row into a new ScheduleState. If no row matches, the new, unfilled
    ''' ScheduleState is returned instead of Nothing, so callers should use RecordExists to tell the
    ''' two cases apart.
    ''' </summary>
    Public Shared Function ReadRecord(name As Object) As ScheduleState
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim dr As OleDbDataReader
        Dim state As ScheduleState
        Dim sqlstring As String

        state = New ScheduleState
        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        sqlstring = GetResourceString(14718) & QuoteText(name) & GetResourceString(3920)
        objcmd = New OleDbCommand(sqlstring, conn)
        dr = objcmd.ExecuteReader()
        ' Fields are read by position 0 to 12, so the query's column order must match these
        ' assignments exactly.
        If dr.Read() Then
            Try
                state.Id = CLng(dr.GetValue(0))
                state.LastUpdated = CDate(dr.GetValue(1))
                state.Label = CStr(dr.GetValue(2))
                state.Caption = CStr(dr.GetValue(3))
                state.Notes = CStr(dr.GetValue(4))
                state.Weight = CDbl(dr.GetValue(5))
                state.Scale = CDbl(dr.GetValue(6))
                state.Offset = CDbl(dr.GetValue(7))
                state.Total = CDbl(dr.GetValue(8))
                state.Owner = CStr(dr.GetValue(9))
                state.Title = CStr(dr.GetValue(10))
                state.Location = CStr(dr.GetValue(11))
                state.Remark = CStr(dr.GetValue(12))
            Finally
                dr.Close()
            End Try
            Return state
        Else
            dr.Close()
            Return state
        End If
    End Function

    ''' <summary>
    ''' Binds the twelve ScheduleState fields, everything but Id, as parameters and returns True
    ''' when at least one row was written.
    ''' </summary>
    Public Shared Function InsertRecord(record As Object) As Boolean
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sqlstring As String

        sqlstring = GetResourceString(14896)
        ' OleDb binds parameters by position, not by name, so this array order must match the
        ' placeholder order in the SQL from resource 14896.
        Dim parms(11) As OleDbParameter
        parms(0) = New OleDbParameter(GetResourceString(15202), OleDbType.DBTimeStamp)
        parms(1) = New OleDbParameter(GetResourceString(13506), OleDbType.VarChar)
        parms(2) = New OleDbParameter(GetResourceString(13520), OleDbType.VarChar)
        parms(3) = New OleDbParameter(GetResourceString(13534), OleDbType.VarChar)
        ' The four numeric fields are Double in ScheduleState but are sent as OleDbType.Decimal.
        parms(4) = New OleDbParameter(GetResourceString(13548), OleDbType.Decimal)
        parms(5) = New OleDbParameter(GetResourceString(13558), OleDbType.Decimal)
        parms(6) = New OleDbParameter(GetResourceString(13572), OleDbType.Decimal)
        parms(7) = New OleDbParameter(GetResourceString(15216), OleDbType.Decimal)
        parms(8) = New OleDbParameter(GetResourceString(13598), OleDbType.VarChar)
        parms(9) = New OleDbParameter(GetResourceString(13612), OleDbType.VarChar)
        parms(10) = New OleDbParameter(GetResourceString(13626), OleDbType.VarChar)
        parms(11) = New OleDbParameter(GetResourceString(13640), OleDbType.VarChar)
        Dim myparam() As OleDbParameter = parms

        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        objcmd = New OleDbCommand(sqlstring, conn)
        If Not myparam Is Nothing Then
            objcmd.Parameters.AddRange(myparam)
        End If
        ' The values are assigned after AddRange, which works because the array holds the same
        ' parameter objects the command now owns.
        With DirectCast(record, ScheduleState)
            myparam(0).Value = .LastUpdated
            myparam(1).Value = .Label
            myparam(2).Value = .Caption
            myparam(3).Value = .Notes
            myparam(4).Value = .Weight
            myparam(5).Value = .Scale
            myparam(6).Value = .Offset
            myparam(7).Value = .Total
            myparam(8).Value = .Owner
            myparam(9).Value = .Title
            myparam(10).Value = .Location
            myparam(11).Value = .Remark
        End With

        If objcmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Uses the same twelve parameter names, types and order as InsertRecord, with a different SQL
    ''' text (15230); Id is not bound. Returns True when at least one row was affected.
    ''' </summary>
    Public Shared Function UpdateRecord(record As Object) As Boolean
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sqlstring As String

        sqlstring = GetResourceString(15230)
        Dim parms(11) As OleDbParameter
        parms(0) = New OleDbParameter(GetResourceString(15202), OleDbType.DBTimeStamp)
        parms(1) = New OleDbParameter(GetResourceString(13506), OleDbType.VarChar)
        parms(2) = New OleDbParameter(GetResourceString(13520), OleDbType.VarChar)
        parms(3) = New OleDbParameter(GetResourceString(13534), OleDbType.VarChar)
        parms(4) = New OleDbParameter(GetResourceString(13548), OleDbType.Decimal)
        parms(5) = New OleDbParameter(GetResourceString(13558), OleDbType.Decimal)
        parms(6) = New OleDbParameter(GetResourceString(13572), OleDbType.Decimal)
        parms(7) = New OleDbParameter(GetResourceString(15216), OleDbType.Decimal)
        parms(8) = New OleDbParameter(GetResourceString(13598), OleDbType.VarChar)
        parms(9) = New OleDbParameter(GetResourceString(13612), OleDbType.VarChar)
        parms(10) = New OleDbParameter(GetResourceString(13626), OleDbType.VarChar)
        parms(11) = New OleDbParameter(GetResourceString(13640), OleDbType.VarChar)
        Dim myparam() As OleDbParameter = parms

        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        objcmd = New OleDbCommand(sqlstring, conn)
        If Not myparam Is Nothing Then
            objcmd.Parameters.AddRange(myparam)
        End If
        With DirectCast(record, ScheduleState)
            myparam(0).Value = .LastUpdated
            myparam(1).Value = .Label
            myparam(2).Value = .Caption
            myparam(3).Value = .Notes
            myparam(4).Value = .Weight
            myparam(5).Value = .Scale
            myparam(6).Value = .Offset
            myparam(7).Value = .Total
            myparam(8).Value = .Owner
            myparam(9).Value = .Title
            myparam(10).Value = .Location
            myparam(11).Value = .Remark
        End With

        If objcmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Only the cutoff is bound as a parameter, via the positional "?". The name is still embedded
    ''' as quoted text between the resource pieces.
    ''' </summary>
    Public Shared Function DeleteRecordsBefore(cutoff As DateTime, name As Object) As Boolean
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sqlstring As String
        Dim sqlparts() As String

        sqlparts = New String(4) {}
        sqlparts(0) = GetResourceString(15544)
        sqlparts(1) = "?"
        sqlparts(2) = GetResourceString(15606)
        sqlparts(3) = QuoteText(name)
        sqlparts(4) = GetResourceString(3920)
        sqlstring = String.Concat(sqlparts)
        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        objcmd = New OleDbCommand(sqlstring, conn)
        ' The cutoff goes as a date parameter, not as text in the machine's date format.
        objcmd.Parameters.AddWithValue("?", cutoff)
        ' True means at least one row was removed; a cutoff that matches nothing returns False
        ' without error.
        If objcmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds its date span exactly like LoadRecordTable, but with the statement head from resource
    ''' 15634. Returns True only if at least one row was affected.
    ''' </summary>
    Public Shared Function DeleteRecord(startPicker As Object, endPicker As Object) As Boolean
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim sqlstring As String
        Dim sqlparts() As String

        sqlparts = New String(4) {}
        sqlparts(0) = GetResourceString(15634)
        sqlparts(1) = Format(DirectCast(startPicker, DateTimePicker).Value, GetResourceString(12484))
        sqlparts(2) = GetResourceString(14628)
        sqlparts(3) = Format(DirectCast(endPicker, DateTimePicker).Value, GetResourceString(12484))
        sqlparts(4) = GetResourceString(14646)
        sqlstring = String.Concat(sqlparts)
        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        objcmd = New OleDbCommand(sqlstring, conn)
        If objcmd.ExecuteNonQuery() > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Passes everything straight to QueryPageData, including the ByRef counts.
    ''' </summary>
    Public Shared Function QueryPage(pageIndex As Integer, pageSize As Integer, ByRef pageCount As Integer, ByRef recordCount As Integer, condition As Object) As DataTable
        Return QueryPageData(pageIndex, pageSize, pageCount, recordCount, condition)
    End Function

    ''' <summary>
    ''' Swallows every exception and returns Nothing in that case. pageCount and recordCount then
    ''' hold whatever BuildPagedTable had set before the failure.
    ''' </summary>
    Public Shared Function QueryPageData(pageIndex As Integer, pageSize As Integer, ByRef pageCount As Integer, ByRef recordCount As Integer, condition As Object) As DataTable
        Dim objdr As DataTable = Nothing
        Dim fields As String
        Try
            Dim tablename As String = GetResourceString(15712)
            fields = GetResourceString(15864)
            ' The key field, the table name, the field list and the ordering all come from fixed
            ' resources; only the paging numbers and condition come from the caller.
            objdr = BuildPagedTable(pageIndex, pageSize, GetResourceString(8654), fields, tablename, condition, GetResourceString(15970), pageCount, recordCount)
        Catch ex As Exception
        End Try
        Return objdr
    End Function

    ''' <summary>
    ''' Counts the matching rows, derives the page count, then picks one of three queries for the
    ''' page asked for. Results go into a new DataTable.
    ''' </summary>
    Public Shared Function BuildPagedTable(pageIndex As Integer, pageSize As Integer, keyField As Object, fieldList As Object, tableName As Object, condition As Object, orderBy As Object, ByRef pageCount As Integer, ByRef recordCount As Integer) As DataTable
        Dim countcmd As OleDbCommand
        Dim objcmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim objdr As DataTable
        Dim conn As OleDbConnection
        Dim fromclause As String
        Dim firstsql As String, lastsql As String, pagesql As String
        Dim lastrow As Integer, skipcount As Integer
        Dim keylist As String

        ' Out-of-range inputs are clamped rather than rejected: pageIndex becomes 1 and pageSize
        ' becomes 10. Empty fieldList and orderBy fall back to resource defaults, the latter built
        ' from keyField.
        If pageIndex < 1 Then
            pageIndex = 1
        End If
        If pageSize < 1 Then
            pageSize = 10
        End If
        If String.IsNullOrEmpty(DirectCast(fieldList, String)) Then
            fieldList = GetResourceString(13966)
        End If
        If String.IsNullOrEmpty(DirectCast(orderBy, String)) Then
            orderBy = String.Concat(DirectCast(keyField, String), GetResourceString(13972))
        End If

        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        fromclause = String.Format(GetResourceString(13986), tableName)
        ' condition is inserted into the count template as raw text through String.Format, so it
        ' must already be valid SQL for that template.
        countcmd = New OleDbCommand(String.Format(GetResourceString(14022), fromclause, condition), conn)
        recordCount = Convert.ToInt32(countcmd.ExecuteScalar())
        ' This rounds up, so a partial last page counts as a page. For example, 25 rows with
        ' pageSize 10 gives 25 \ 10 + 1 = 3 pages, while 20 rows gives exactly 2. Zero rows gives
        ' 0 pages.
        If recordCount Mod pageSize > 0 Then
            pageCount = recordCount \ pageSize + 1
        Else
            pageCount = recordCount \ pageSize
        End If

        ' Page 1 is checked first, so it is taken even when pageCount is 0.
        If pageIndex = 1 Then
            firstsql = String.Format(GetResourceString(15996), pageSize, fieldList, fromclause, condition, orderBy)
            objcmd = New OleDbCommand(firstsql, conn)
        ElseIf pageIndex > pageCount Then
            ' Any pageIndex past the end uses the fourth argument from resource 14308 in place of
            ' the caller's condition.
            lastsql = String.Format(GetResourceString(15996), pageSize, fieldList, fromclause, GetResourceString(14308), orderBy)
            objcmd = New OleDbCommand(lastsql, conn)
        Else
            ' For a middle page, the key query fetches the first lastrow keys and ReadTextValue
            ' skips the earlier pages. For example, pageIndex 3 with pageSize 10 gives lastrow 30
            ' and skipcount 20, so keys 21 to 30 are kept.
            lastrow = pageSize * pageIndex
            skipcount = lastrow - pageSize
            keylist = ReadTextValue(String.Format(GetResourceString(15996), lastrow, keyField, fromclause, condition, orderBy), skipcount)
            ' The collected key list becomes part of the final query through String.Format,
            ' together with the field list, table and ordering.
            pagesql = String.Format(GetResourceString(14330), fieldList, fromclause, keyField, keylist, orderBy)
            objcmd = New OleDbCommand(pagesql, conn)
        End If

        da = New OleDbDataAdapter(objcmd)
        objdr = New DataTable
        da.Fill(objdr)
        Return objdr
    End Function

    ''' <summary>
    ''' Reads every row of the query and keeps column 0 of each row after the first skipCount. The
    ''' kept values are joined with the resource 6194 separator placed before each value.
    ''' </summary>
    Private Shared Function ReadTextValue(sql As Object, skipCount As Integer) As String
        Dim objcmd As OleDbCommand
        Dim conn As OleDbConnection
        Dim keylist As String

        conn = DirectCast(SetupHelpers.AccessStore.GetStoreValue(), OleDbConnection)
        objcmd = New OleDbCommand(DirectCast(sql, String), conn)
        keylist = String.Empty
        Using dr As OleDbDataReader = objcmd.ExecuteReader()
            While dr.Read()
                If skipCount < 1 Then
                    ' GetInt32 requires the key column to be a 32-bit integer; any other type
                    ' throws here.
                    keylist = keylist & GetResourceString(6194) & dr.GetInt32(0).ToString() & ""
                End If
                skipCount = skipCount - 1
            End While
        End Using
        ' Substring(1) drops the first character of the built list. If no row survived the skip,
        ' keylist is empty, so Substring(1) throws ArgumentOutOfRangeException, which
        ' QueryPageData turns into a Nothing result.
        Return keylist.Substring(1)
    End Function

    ''' <summary>
    ''' Every SQL fragment, format and table name in this class is looked up here by numeric id and
    ''' converted with CStr.
    ''' </summary>
    Friend Shared Function GetResourceString(id As Integer) As String
        Return CStr(ResourceStrings.jsj(id))
    End Function

    ''' <summary>
    ''' Doubles each apostrophe so the value can sit inside a single-quoted SQL literal; for
    ''' example, it's becomes it''s. A non-String argument makes DirectCast throw.
    ''' </summary>
    Private Shared Function QuoteText(value As Object) As String
        Return Replace(DirectCast(value, String), "'", "''")
    End Function

End Class
End Namespace

Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports App.Data
Imports Maintenance
Imports ResourceTable

Namespace DataAccess
''' <summary>
''' Reads and writes MySQL records through ADO.NET commands whose SQL text is assembled from
''' `ResourceStrings.jsj` fragments. The connection comes either from
''' `SetupHelpers.MySqlStore.GetStoreValue()` or from the caller. Date-range queries turn two
''' `DateTimePicker` values into text with one shared format string. They then either fill a
''' `DataTable`, test whether any row exists, or read the first column as `Int64`. Paging runs in a
''' fixed order: `FetchPagedTable` calls `FetchPagedTableSafe`, which calls `BuildPagedTable`.
''' `BuildPagedTable` counts the rows, picks one of three page queries, and for middle pages asks
''' `GetIdList` for the keys of that page. Readers are always closed before the same connection runs
''' another command.
''' </summary>
Friend Class DatabaseHelper

    ''' <summary>
    ''' 按日期范围查询数据表
    ''' </summary>
    ''' <param name="myStartDate"></param>
    ''' <param name="myEndDate"></param>
    ''' <returns></returns>
    Public Shared Function QueryDataTable(myStartDate, myEndDate) As DataTable
        Dim tableName As String
        Dim dt As DataTable
        Dim sqlStr(4) As String
        Dim ssql As String
        Dim mydb As MySqlConnection
        ' The connection is taken from the shared store rather than passed in, unlike
        ' `TryReadRecord` and `ReadFirstLong`.
        mydb = SetupHelpers.MySqlStore.GetStoreValue()
        sqlStr(0) = ResourceStrings.jsj(12526)
        ' The untyped parameters must really be `DateTimePicker` controls, or `CType` throws
        ' `InvalidCastException`; both dates use the same format resource, so the range bounds
        ' always have the same textual shape.
        sqlStr(1) = Format(CType(myStartDate, DateTimePicker).Value, ResourceStrings.jsj(12484))
        sqlStr(2) = ResourceStrings.jsj(12730)
        sqlStr(3) = Format(CType(myEndDate, DateTimePicker).Value, ResourceStrings.jsj(12484))
        sqlStr(4) = ResourceStrings.jsj(3920)
        ssql = sqlStr(0) & sqlStr(1) & sqlStr(2) & sqlStr(3) & sqlStr(4)
        tableName = ResourceStrings.jsj(12748)
        ' The result is whatever `FillDataTable` returns, so a failed query gives an empty table
        ' here instead of an exception.
        dt = FillDataTable(ssql, tableName, mydb)
        Return dt
    End Function

    ''' <summary>
    ''' 执行查询语句，并把结果填充到指定名称的数据表
    ''' </summary>
    ''' <param name="ssql"></param>
    ''' <param name="tableName"></param>
    ''' <param name="mydb"></param>
    ''' <returns></returns>
    Public Shared Function FillDataTable(ssql, tableName, mydb) As DataTable
        Dim mycmd As MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        Dim myDataset As New DataSet
        Dim dt As New DataTable
        Dim queryString As String
        queryString = ssql
        mycmd = New MySqlCommand(queryString, mydb)
        Try
            myAdapter.SelectCommand = mycmd
            ' `Fill` creates a table inside the `DataSet` with the given name, and the next line
            ' looks it up by that same name; both sides must use the same `CStr` conversion.
            myAdapter.Fill(myDataset, CStr(tableName))
            dt = myDataset.Tables(CStr(tableName))
            Return dt
        Catch ex As Exception
            ' On any exception the method returns the empty `DataTable` created at the start, so
            ' callers cannot tell a failed query from one that found no rows.
            Return dt
        End Try
    End Function

    ''' <summary>
    ''' 按日期范围查询，存在记录时返回True
    ''' </summary>
    ''' <param name="myStartDate"></param>
    ''' <param name="myEndDate"></param>
    ''' <param name="tableName"></param>
    ''' <param name="mydb"></param>
    ''' <returns></returns>
    Public Shared Function TryReadRecord(myStartDate, myEndDate, tableName, mydb) As Boolean
        Dim mycmd As MySqlCommand
        Dim myreader As MySqlDataReader
        Dim blnOK As Boolean
        Dim ssql As String
        Dim sqlStr(6) As String
        sqlStr(0) = ResourceStrings.jsj(12768)
        ' The caller's table name is placed as raw text between the fragments; it is not passed as
        ' a parameter.
        sqlStr(1) = tableName
        sqlStr(2) = ResourceStrings.jsj(12838)
        sqlStr(3) = Format(CType(myStartDate, DateTimePicker).Value, ResourceStrings.jsj(12484))
        sqlStr(4) = ResourceStrings.jsj(12730)
        sqlStr(5) = Format(CType(myEndDate, DateTimePicker).Value, ResourceStrings.jsj(12484))
        sqlStr(6) = ResourceStrings.jsj(3920)
        ssql = sqlStr(0) & sqlStr(1) & sqlStr(2) & sqlStr(3) & sqlStr(4) & sqlStr(5) & sqlStr(6)
        mycmd = New MySqlCommand(ssql, mydb)
        myreader = mycmd.ExecuteReader
        ' Only the existence of a first row matters; the reader is closed in both branches before
        ' returning, because the connection cannot run another command while a reader is open on
        ' it.
        If myreader.Read Then
            myreader.Close()
            blnOK = True
        Else
            myreader.Close()
            blnOK = False
        End If
        Return blnOK
    End Function

    ''' <summary>
    ''' 按日期范围查询，返回第一条记录的第一列值，没有记录时返回0
    ''' </summary>
    ''' <param name="myStartDate"></param>
    ''' <param name="myEndDate"></param>
    ''' <param name="tableName"></param>
    ''' <param name="mydb"></param>
    ''' <returns></returns>
    Public Shared Function ReadFirstLong(myStartDate, myEndDate, tableName, mydb) As Int64
        Dim mycmd As MySqlCommand
        Dim myreader As MySqlDataReader
        Dim myid As Int64
        Dim ssql As String
        Dim sqlStr(6) As String
        ' Starting at 0 makes "no row" and "first value 0" give the same result.
        myid = 0
        sqlStr(0) = ResourceStrings.jsj(12882)
        sqlStr(1) = tableName
        sqlStr(2) = ResourceStrings.jsj(12838)
        sqlStr(3) = Format(CType(myStartDate, DateTimePicker).Value, ResourceStrings.jsj(12484))
        sqlStr(4) = ResourceStrings.jsj(12730)
        sqlStr(5) = Format(CType(myEndDate, DateTimePicker).Value, ResourceStrings.jsj(12484))
        sqlStr(6) = ResourceStrings.jsj(3920)
        ssql = sqlStr(0) & sqlStr(1) & sqlStr(2) & sqlStr(3) & sqlStr(4) & sqlStr(5) & sqlStr(6)
        mycmd = New MySqlCommand(ssql, mydb)
        myreader = mycmd.ExecuteReader
        If (myreader.Read) Then
            Try
                ' The first column is converted implicitly to `Int64`; if the conversion throws,
                ' the `Finally` below still closes the reader before the exception propagates.
                myid = myreader.GetValue(0)
            Finally
                myreader.Close()
            End Try
            Return myid
        Else
            myreader.Close()
            Return myid
        End If
    End Function

    ''' <summary>
    ''' 获取大数据表，某条记录；
    ''' </summary>
    ''' <param name="recordKey"></param>
    ''' <returns></returns>
    Public Shared Function ReadRecord(recordKey) As TimestampRecord
        Dim mydb As MySqlConnection
        Dim mycmd As MySqlCommand
        Dim myreader As MySqlDataReader
        ' When no row matches, this freshly created record is returned with default field values,
        ' not `Nothing`.
        Dim goodsinfo As New TimestampRecord
        Dim queryString As String
        mydb = SetupHelpers.MySqlStore.GetStoreValue()
        ' `recordKey` is converted with `CStr` and spliced between two fragments to form the whole
        ' query.
        queryString = ResourceStrings.jsj(12976) & CStr(recordKey) & ResourceStrings.jsj(3920)
        mycmd = New MySqlCommand(queryString, mydb)
        myreader = mycmd.ExecuteReader
        Try
            If myreader.Read Then
                ' Columns are read by position 0 to 13, so the column order of the query must
                ' match this mapping exactly.
                goodsinfo.Counter = myreader.GetValue(0)
                goodsinfo.Timestamp = myreader.GetValue(1)
                goodsinfo.Label = myreader.GetValue(2)
                goodsinfo.Title = myreader.GetValue(3)
                goodsinfo.Summary = myreader.GetValue(4)
                goodsinfo.Width = myreader.GetValue(5)
                goodsinfo.Height = myreader.GetValue(6)
                goodsinfo.Weight = myreader.GetValue(7)
                goodsinfo.Ratio = myreader.GetValue(8)
                goodsinfo.Notes = myreader.GetValue(9)
                goodsinfo.Source = myreader.GetValue(10)
                goodsinfo.Origin = myreader.GetValue(11)
                goodsinfo.Category = myreader.GetValue(12)
                goodsinfo.Details = myreader.GetValue(13)
            End If
        Finally
            ' The reader is closed even if a column assignment fails its implicit conversion.
            myreader.Close()
        End Try
        Return goodsinfo
    End Function

#Region "数据更新"
    ''' <summary>
    ''' 保存一条记录到数据库
    ''' </summary>
    ''' <param name="gInfo"></param>
    ''' <param name="mydb"></param>
    ''' <returns></returns>
    Public Shared Function SaveRecord(gInfo, mydb) As Boolean
        Dim mycmd As MySqlCommand
        ' Thirteen parameters, indexes 0 to 12; `Counter` has no parameter, so only the other
        ' record fields are written.
        Dim myParameters(12) As MySqlParameter
        Dim sqltext As String
        Dim intUpdate As Integer
        Dim blnOK As Boolean
        sqltext = ResourceStrings.jsj(13164)
        myParameters(0) = New MySqlParameter(ResourceStrings.jsj(13492), MySqlDbType.DateTime)
        myParameters(1) = New MySqlParameter(ResourceStrings.jsj(13506), MySqlDbType.VarChar)
        myParameters(2) = New MySqlParameter(ResourceStrings.jsj(13520), MySqlDbType.VarChar)
        myParameters(3) = New MySqlParameter(ResourceStrings.jsj(13534), MySqlDbType.VarChar)
        myParameters(4) = New MySqlParameter(ResourceStrings.jsj(13548), MySqlDbType.Decimal)
        myParameters(5) = New MySqlParameter(ResourceStrings.jsj(13558), MySqlDbType.Decimal)
        myParameters(6) = New MySqlParameter(ResourceStrings.jsj(13572), MySqlDbType.Decimal)
        myParameters(7) = New MySqlParameter(ResourceStrings.jsj(13584), MySqlDbType.Decimal)
        myParameters(8) = New MySqlParameter(ResourceStrings.jsj(13598), MySqlDbType.VarChar)
        myParameters(9) = New MySqlParameter(ResourceStrings.jsj(13612), MySqlDbType.VarChar)
        myParameters(10) = New MySqlParameter(ResourceStrings.jsj(13626), MySqlDbType.VarChar)
        myParameters(11) = New MySqlParameter(ResourceStrings.jsj(13640), MySqlDbType.VarChar)
        myParameters(12) = New MySqlParameter(ResourceStrings.jsj(13654), MySqlDbType.VarChar)
        mycmd = New MySqlCommand(sqltext, mydb)
        If myParameters IsNot Nothing Then
            mycmd.Parameters.AddRange(myParameters)
        End If
        ' Values are set after `AddRange`; this works because the command's collection holds these
        ' same parameter objects.
        myParameters(0).Value = CType(gInfo, TimestampRecord).Timestamp
        myParameters(1).Value = CType(gInfo, TimestampRecord).Label
        myParameters(2).Value = CType(gInfo, TimestampRecord).Title
        myParameters(3).Value = CType(gInfo, TimestampRecord).Summary
        myParameters(4).Value = CType(gInfo, TimestampRecord).Width
        myParameters(5).Value = CType(gInfo, TimestampRecord).Height
        myParameters(6).Value = CType(gInfo, TimestampRecord).Weight
        myParameters(7).Value = CType(gInfo, TimestampRecord).Ratio
        myParameters(8).Value = CType(gInfo, TimestampRecord).Notes
        myParameters(9).Value = CType(gInfo, TimestampRecord).Source
        myParameters(10).Value = CType(gInfo, TimestampRecord).Origin
        myParameters(11).Value = CType(gInfo, TimestampRecord).Category
        myParameters(12).Value = CType(gInfo, TimestampRecord).Details
        intUpdate = mycmd.ExecuteNonQuery
        ' Success means `ExecuteNonQuery` reported at least one affected row; zero affected rows
        ' returns `False` without an exception.
        If intUpdate > 0 Then
            blnOK = True
        Else
            blnOK = False
        End If
        Return blnOK
    End Function

#End Region

#Region "数据获取"

    ''' <summary>
    ''' 获取带有分页信息的数据集函数
    ''' </summary>
    ''' <param name="pageIndex">页码</param><param name="pagesize">每页记录数</param><param name="MypageCount">返回的总页数</param><param name="MyRecordCount">返回的总记录数</param><param name="strwhere">数据查询条件语句</param><param name="mydatabase">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function FetchPagedTable(ByVal pageIndex As Integer, ByVal pagesize As Integer, ByRef MypageCount As Integer, ByRef MyRecordCount As Integer, ByVal strwhere As Object, ByVal mydatabase As Object) As DataTable
        ' Only delegates, so its behaviour, including returning `Nothing` on error, is exactly
        ' that of `FetchPagedTableSafe`.
        Return FetchPagedTableSafe(pageIndex, pagesize, MypageCount, MyRecordCount, strwhere, mydatabase)
    End Function

    ''' <summary>
    ''' 获取带有分页信息的数据集函数，出错时返回Nothing
    ''' </summary>
    ''' <param name="pageIndex">页码</param><param name="pagesize">每页记录数</param><param name="MypageCount">返回的总页数</param><param name="MyRecordCount">返回的总记录数</param><param name="strwhere">数据查询条件语句</param><param name="mydatabase">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function FetchPagedTableSafe(ByVal pageIndex As Integer, ByVal pagesize As Integer, ByRef MypageCount As Integer, ByRef MyRecordCount As Integer, ByVal strwhere As Object, ByVal mydatabase As Object) As DataTable
        Dim dt As DataTable
        Dim strfield As String
        Try
            Dim strtable As String
            strtable = ResourceStrings.jsj(13668)
            strfield = ResourceStrings.jsj(13828)
            ' Table, column list, key column and ordering all come from fixed resources; only the
            ' page, page size, condition and connection come from the caller.
            dt = BuildPagedTable(pageIndex, pagesize, ResourceStrings.jsj(8654), strfield, strtable, strwhere, ResourceStrings.jsj(13944), MypageCount, MyRecordCount, mydatabase)
        Catch ex As Exception
        End Try
        ' If `BuildPagedTable` throws, `dt` was never assigned and `Nothing` is returned; the out
        ' counts keep whatever values they had reached.
        Return dt
    End Function

    ''' <summary>
    ''' 获取带有分页信息的数据集函数；有条件、选择的列和排序的分页查询，并统计总数
    ''' </summary>
    ''' <param name="pageIndex">页码</param>
    ''' <param name="pagesize">每页记录数</param>
    ''' <param name="strKey">索引字段</param>
    ''' <param name="strfield">选择的列</param>
    ''' <param name="strtable">要查询的数据表</param>
    ''' <param name="strwhere">数据查询条件语句</param>
    ''' <param name="strorder">排序字段</param><param name="mypagecount">返回的总页数</param><param name="recordcount">返回的总记录数</param><param name="databasename">数据库连接</param>
    ''' <returns></returns>
    Public Shared Function BuildPagedTable(ByVal pageIndex As Integer, ByVal pagesize As Integer, ByVal strKey As Object, ByVal strfield As Object, ByVal strtable As Object, ByVal strwhere As Object,
         ByVal strorder As Object, ByRef mypagecount As Integer, ByRef recordcount As Integer,
         ByVal databasename As Object) As DataTable
        Dim countcmd As MySqlCommand
        Dim pagecmd As MySqlCommand
        Dim myAdapter As MySqlDataAdapter
        Dim dt As DataTable
        Dim mydb As MySqlConnection
        Dim fromTable As String
        Dim firstSql As String
        Dim lastSql As String
        Dim topCount As Integer
        Dim skipCount As Integer
        Dim pageSql As String
        Dim idList As String
        ' Out-of-range inputs are normalised: a page below 1 becomes page 1, and a page size below
        ' 1 becomes 10, which also keeps the `Mod` and `\` below from dividing by zero.
        If (pageIndex < 1) Then pageIndex = 1
        If pagesize < 1 Then
            pagesize = 10
        End If
        ' `String.IsNullOrEmpty` receives the `Object` parameter through late binding; an empty
        ' column list falls back to a default resource.
        If String.IsNullOrEmpty(strfield) Then
            strfield = ResourceStrings.jsj(13966)
        End If
        ' With no ordering given, the ordering is the key column followed by a fixed resource
        ' suffix.
        If String.IsNullOrEmpty(strorder) Then
            strorder = CStr(strKey) & ResourceStrings.jsj(13972)
        End If
        mydb = databasename
        fromTable = String.Format(ResourceStrings.jsj(13986), strtable)
        '获取该表格中的总记录数
        countcmd = New MySqlCommand(String.Format(ResourceStrings.jsj(14022), fromTable, strwhere), mydb)
        ' The count query uses the caller's condition, so the page count reflects only the
        ' matching rows.
        recordcount = Convert.ToInt32(countcmd.ExecuteScalar)
        ' Ceiling division, e.g. 25 rows and size 10: 25 Mod 10 = 5 > 0, so 25 \ 10 + 1 = 3 pages;
        ' 20 rows gives exactly 2; 0 rows gives 0 pages.
        If recordcount Mod pagesize > 0 Then
            mypagecount = recordcount \ pagesize + 1
        Else
            mypagecount = recordcount \ pagesize
        End If
        ' Page 1 always takes this branch, even when the count is 0, and uses the page size
        ' directly as the row count.
        If pageIndex = 1 Then
            firstSql = String.Format(ResourceStrings.jsj(14114), strfield, fromTable, strwhere, strorder, pagesize)
            pagecmd = New MySqlCommand(firstSql, mydb)
        ElseIf pageIndex > mypagecount Then
            lastSql = String.Format(ResourceStrings.jsj(14212), strfield, fromTable, ResourceStrings.jsj(14308), strorder, pagesize)
            pagecmd = New MySqlCommand(lastSql, mydb)
        Else
            ' For a middle page, e.g. page 3 of size 10, the key query fetches up to 30 rows (same
            ' template as page 1 with 30 in the count slot), and the first 20 are skipped.
            topCount = pagesize * pageIndex '指定了查询的最大记录数
            skipCount = topCount - pagesize '指定开始的记录数
            ' `GetIdList` runs and closes its reader before `pagecmd` executes on the same
            ' connection, which it must do.
            idList = GetIdList(String.Format(ResourceStrings.jsj(14114), strKey, fromTable, strwhere, strorder, topCount), skipCount, databasename)
            ' The final query selects the requested columns for just the collected keys and
            ' applies the ordering again, because the key list carries no order of its own.
            pageSql = String.Format(ResourceStrings.jsj(14330), strfield, fromTable, strKey, idList, strorder)
            pagecmd = New MySqlCommand(pageSql, mydb)
        End If
        ' The adapter runs whichever of the three commands was chosen and fills a new, unnamed
        ' table.
        myAdapter = New MySqlDataAdapter(pagecmd)
        dt = New DataTable
        myAdapter.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' 跳过指定数量的记录后，把其余记录的索引号拼接成列表
    ''' </summary>
    ''' <param name="idSql">索引号查询语句</param>
    ''' <param name="skipCount">要跳过的记录数</param>
    ''' <param name="databasename">数据库连接</param>
    ''' <returns></returns>
    Private Shared Function GetIdList(ByVal idSql As Object, ByVal skipCount As Integer, ByVal databasename As Object) As String
        Dim mycmd As MySqlCommand
        Dim mydb As MySqlConnection
        Dim idList As String
        mydb = databasename
        mycmd = New MySqlCommand(CStr(idSql), mydb)
        ' Each kept key is appended as separator fragment, key, closing fragment, so the string
        ' starts with one extra leading character.
        idList = String.Empty
        ' `Using` guarantees the reader is closed even if `GetInt32` fails, which happens when the
        ' key column is not a 32-bit integer.
        Using myreader As MySqlDataReader = mycmd.ExecuteReader
            While myreader.Read
                ' `skipCount` counts down once per row, whether the row is kept or not; e.g. with
                ' 20 rows to skip, rows 1 to 20 bring it to 0 and rows 21 onward are appended.
                If skipCount < 1 Then
                    idList = idList & ResourceStrings.jsj(14438) & myreader.GetInt32(0).ToString() & ResourceStrings.jsj(3920)
                End If
                skipCount = skipCount - 1
            End While
        End Using
        ' `Substring(1)` drops the first character of the assembled list, the leading one produced
        ' by the first appended fragment.
        Return idList.Substring(1)
    End Function

#End Region

End Class
End Namespace

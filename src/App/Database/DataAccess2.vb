' Static methods run MySQL queries on one shared connection taken from SetupHelpers.MySqlStore,
' building each statement from resource strings fetched through GetText. Reader-based methods read
' at most one row and close the reader before a normal return, because a MySQL connection allows
' only one open reader at a time. QueryByDateRange hands its assembled SQL to LoadTable.
' SaveRecord is the only writer, and it binds a Record's fields as parameters. ReadRecord and
' ReadFirstRecord fill Record objects, which start with the defaults set in Record's constructor.
Imports MySql.Data.MySqlClient
Imports App.Reporting
Imports Maintenance

Namespace App.Database
Partial Class DataAccess2

    Public Sub New()
        Initialize()
        RegisterInstance(Me)
    End Sub

    ''' <summary>
    ''' Always sets the ByRef value. If the query returns no row or anything throws, it falls back
    ''' to Now, formatted with a resource format string and parsed back by CDate. That round trip
    ''' keeps only the precision the format keeps, and the method then returns False.
    ''' </summary>
    Shared Function TryReadDate(ByRef 执行时间 As DateTime) As Boolean
        Try

            Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)
            Dim szcxsql As String = CStr(GetText(23996))

            Dim rz As MySqlDataReader
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(szcxsql, conn)
            rz = cmd.ExecuteReader
            ' Only the first row's first column is used, and any further rows are ignored.
            Dim 有数据 As Boolean = rz.Read
            If 有数据 Then
                执行时间 = rz.GetDateTime(0)
                rz.Close()
                Return True
            End If
            执行时间 = CDate(Format(Now, CStr(GetText(12484))))
            rz.Close()
            Return False

        Catch ex As Exception
            执行时间 = CDate(Format(Now, CStr(GetText(12484))))
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Both arguments must be DateTimePicker controls, or the CType calls throw
    ''' InvalidCastException. The SQL is five pieces: a resource prefix, the start date, a resource
    ''' separator, the end date and a resource suffix. Both dates use the same format string as the
    ''' TryReadDate fallback.
    ''' </summary>
    Shared Function QueryByDateRange(ByVal 开始日期 As Object, ByVal 结束日期 As Object) As DataTable

        Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)
        Dim sql As String()
        ReDim sql(4)
        sql(0) = CStr(GetText(24044))
        sql(1) = Format(CType(开始日期, DateTimePicker).Value, CStr(GetText(12484)))
        sql(2) = CStr(GetText(12730))
        sql(3) = Format(CType(结束日期, DateTimePicker).Value, CStr(GetText(12484)))
        sql(4) = CStr(GetText(3920))
        ' String.Concat joins the five array pieces with no separator between them.
        Dim wcsql As String = String.Concat(sql)
        Dim 表名 As String = CStr(GetText(12748))
        Dim dt As DataTable = LoadTable(wcsql, 表名, conn)
        Return dt
    End Function

    ''' <summary>
    ''' The command is built outside Try, so a non-String sql or a non-connection conn throws to the
    ''' caller. Any failure inside Fill instead returns a new DataTable with no columns and no rows.
    ''' </summary>
    Shared Function LoadTable(ByVal sql As Object, ByVal tableName As Object, ByVal conn As Object) As DataTable

        Dim adp As MySqlDataAdapter = New MySqlDataAdapter
        Dim ds As DataSet = New DataSet

        Dim table As DataTable = New DataTable
        Dim command As MySqlCommand = New MySqlCommand(CType(sql, String), CType(conn, MySqlConnection))
        Try
            adp.SelectCommand = command
            adp.Fill(ds, CStr(tableName))
            table = ds.Tables(CStr(tableName))
            Return table
        Catch ex As Exception
            Return table
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the query built around id yields at least one row. CLng rounds half to
    ''' even, so an id of 7.5 becomes 8 and 6.5 becomes 6. A non-numeric id throws.
    ''' </summary>
    Shared Function HasRows(ByVal id As Object) As Boolean

        Dim rz As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)

        Dim wcsql As String = String.Concat(CStr(GetText(24160)), CStr(CLng(id)), CStr(GetText(3920)))
        cmd = New MySqlCommand(wcsql, conn)
        rz = cmd.ExecuteReader
        Dim 有数据 As Boolean = rz.Read
        If 有数据 Then
            rz.Close()
            Return True
        End If
        rz.Close()
        Return False
    End Function

    ''' <summary>
    ''' Follows the same pattern as HasRows and differs only in the resource prefix of the query.
    ''' </summary>
    Shared Function RecordExists(ByVal id As Object) As Boolean

        Dim rz As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)

        Dim wcsql As String = String.Concat(CStr(GetText(24226)), CStr(CLng(id)), CStr(GetText(3920)))
        cmd = New MySqlCommand(wcsql, conn)
        rz = cmd.ExecuteReader
        Dim 有数据 As Boolean = rz.Read
        If 有数据 Then
            rz.Close()
            Return True
        End If
        rz.Close()
        Return False
    End Function

    ''' <summary>
    ''' Columns 0 to 4 map in order to Id, Timestamp, Title, Author and Notes. When no row comes
    ''' back, the caller gets a Record holding only the constructor defaults.
    ''' </summary>
    Shared Function ReadRecord(ByVal id As Object) As Record
        Dim rz As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim 值 As Record = New Record
        Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)

        Dim wcsql As String = String.Concat(CStr(GetText(24292)), CStr(CLng(id)), CStr(GetText(3920)))
        cmd = New MySqlCommand(wcsql, conn)
        rz = cmd.ExecuteReader
        If rz.Read Then
            ' The reader is closed even when a conversion throws (a NULL column), so the shared
            ' connection can run the next command.
            Try
                值.Id = CLng(rz.GetValue(0))
                值.Timestamp = CDate(rz.GetValue(1))
                值.Title = CStr(rz.GetValue(2))
                值.Author = CStr(rz.GetValue(3))
                值.Notes = CStr(rz.GetValue(4))
            Finally
                rz.Close()
            End Try
            Return 值
        End If
        rz.Close()
        Return 值
    End Function

    ''' <summary>
    ''' Uses the same prefix as ReadRecord but a different resource suffix. It also differs by
    ''' swallowing a failed Author read.
    ''' </summary>
    Shared Function ReadFirstRecord(ByVal id As Object) As Record
        Dim rz As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim 值 As Record = New Record
        Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)

        Dim wcsql As String = String.Concat(CStr(GetText(24292)), CStr(CLng(id)), CStr(GetText(24394)))
        cmd = New MySqlCommand(wcsql, conn)
        rz = cmd.ExecuteReader
        If rz.Read Then
            Try
                值.Id = CLng(rz.GetValue(0))
                值.Timestamp = CDate(rz.GetValue(1))
                值.Title = CStr(rz.GetValue(2))
                ' If reading column 3 fails, Author keeps the empty string set in New. Failures on
                ' any other column still propagate, after the reader is closed.
                Try
                    值.Author = CStr(rz.GetValue(3))
                Catch ex As Exception

                End Try

                值.Notes = CStr(rz.GetValue(4))
            Finally
                rz.Close()
            End Try
            Return 值
        End If
        rz.Close()
        Return 值
    End Function

    ''' <summary>
    ''' Id is not bound, so only Timestamp, Title, Author and Notes are sent. Returns True only when
    ''' the server reports at least one affected row. An argument that is not a Record throws
    ''' InvalidCastException.
    ''' </summary>
    Shared Function SaveRecord(ByVal 值 As Object) As Boolean

        Dim cmd As MySqlCommand
        Dim wcsql As String = CStr(GetText(24454))
        Dim paras As MySqlParameter() = {New MySqlParameter(CStr(GetText(24588)), MySqlDbType.DateTime),
                                         New MySqlParameter(CStr(GetText(24602)), MySqlDbType.VarChar),
                                         New MySqlParameter(CStr(GetText(24614)), MySqlDbType.VarChar),
                                         New MySqlParameter(CStr(GetText(24626)), MySqlDbType.VarChar)}
        Dim conn As MySqlConnection = CType(SetupHelpers.MySqlStore.GetStoreValue(), MySqlConnection)
        cmd = New MySqlCommand(wcsql, conn)
        If Not paras Is Nothing Then
            cmd.Parameters.AddRange(paras)
        End If
        ' Values are set after AddRange, which works because the command holds the same parameter
        ' objects. Index order must match the parameter list above: DateTime first, then three
        ' VarChar values.
        paras(0).Value = CType(值, Record).Timestamp
        paras(1).Value = CType(值, Record).Title
        paras(2).Value = CType(值, Record).Author
        paras(3).Value = CType(值, Record).Notes
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        End If
        Return False
    End Function

    Friend Shared Sub Initialize()
        Bootstrap.Bootstrapper.jus()
    End Sub

    ''' <summary>
    ''' Returns Object, so every caller converts the result with CStr before use.
    ''' </summary>
    Friend Shared Function GetText(ByVal id As Integer) As Object
        Return ResourceTable.ResourceStrings.jsj(id)
    End Function

    Friend Shared Sub RegisterInstance(ByVal o As Object)
    End Sub

End Class
End Namespace

' Writes one TransactionRecord row to MySQL through a parameterized command whose SQL text and
' parameter names come from the resource table. SaveRecord binds six of the record's fields, runs
' the command on the caller's open connection and reports whether any row was affected.
Imports MySql.Data.MySqlClient
Imports Persistence.Records

Namespace Persistence.Sql
    Partial Friend Class RecordSaver

        Public Sub New()
            Bootstrap.Bootstrapper.jus()
            RegisterInstance(Me)
        End Sub

        ''' <summary>
        ''' DirectCast throws InvalidCastException unless record is a TransactionRecord and
        ''' connection is a MySqlConnection. Version is never sent.
        ''' </summary>
        Public Shared Function SaveRecord(record As Object, connection As Object) As Boolean
            Dim sql As String = CStr(ResourceTable.ResourceStrings.jsj(19866))
            ' An upper bound of 5 gives six slots. Their order must match the value assignments
            ' below.
            Dim parameters As MySqlParameter() = New MySqlParameter(5) {}
            parameters(0) = New MySqlParameter(CStr(ResourceTable.ResourceStrings.jsj(20048)), MySqlDbType.VarChar)
            parameters(1) = New MySqlParameter(CStr(ResourceTable.ResourceStrings.jsj(20062)), MySqlDbType.VarChar)
            parameters(2) = New MySqlParameter(CStr(ResourceTable.ResourceStrings.jsj(20076)), MySqlDbType.VarChar)
            parameters(3) = New MySqlParameter(CStr(ResourceTable.ResourceStrings.jsj(20090)), MySqlDbType.VarChar)
            parameters(4) = New MySqlParameter(CStr(ResourceTable.ResourceStrings.jsj(20102)), MySqlDbType.DateTime)
            parameters(5) = New MySqlParameter(CStr(ResourceTable.ResourceStrings.jsj(20116)), MySqlDbType.VarChar)

            Dim sqlcmd As New MySqlCommand(sql, DirectCast(connection, MySqlConnection))
            If parameters IsNot Nothing Then
                sqlcmd.Parameters.AddRange(parameters)
            End If

            ' Setting values after AddRange works because the collection holds these same
            ' parameter objects.
            parameters(0).Value = DirectCast(record, TransactionRecord).Identifier
            parameters(1).Value = DirectCast(record, TransactionRecord).Title
            parameters(2).Value = DirectCast(record, TransactionRecord).Description
            parameters(3).Value = DirectCast(record, TransactionRecord).Category
            parameters(4).Value = DirectCast(record, TransactionRecord).CreatedAt
            parameters(5).Value = DirectCast(record, TransactionRecord).Comment

            ' Database errors surface as exceptions, so False means only that no row was affected.
            If sqlcmd.ExecuteNonQuery() > 0 Then
                Return True
            Else
                Return False
            End If
        End Function

        Friend Shared Sub RegisterInstance(ByVal o As Object)
        End Sub
    End Class
End Namespace

Imports System.Data.OleDb

Namespace DataAccess.OleDb
    ''' <summary>
    ''' Connection holds whichever connection TestConnection or OpenWithCredentials created last.
    ''' </summary>
    Class OleDbHelper
        Public Connection As Object
        Dim DatabaseFile As Object
        Dim DatabasePassword As Object
        Dim ConnectionString As Object

        ''' <summary>
        ''' Only stores the file and password and builds the string; nothing is opened until
        ''' TestConnection is called.
        ''' </summary>
        Public Sub BuildConnectionString(ByVal 数据库文件 As String, ByVal 安全密码 As String)
            DatabaseFile = 数据库文件
            DatabasePassword = 安全密码
            ConnectionString = LookupString(5922) & DatabaseFile & LookupString(6016) & DatabasePassword & LookupString(3920)
        End Sub

        ''' <summary>
        ''' Call BuildConnectionString first; otherwise the string is unset and Open fails, giving
        ''' False. Any exception from Open becomes False, and on True the connection is left open.
        ''' A connection an earlier call left open is closed first.
        ''' </summary>
        Public Function TestConnection() As Boolean
            TryClose()
            Connection = New OleDbConnection(CStr(ConnectionString))
            Try
                CType(Connection, OleDbConnection).Open()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Builds the same string as BuildConnectionString but does not change the stored file,
        ''' password or string. A connection an earlier call left open is closed first.
        ''' </summary>
        Public Function OpenWithCredentials(ByVal 数据库文件 As String, ByVal 安全密码 As String) As Boolean
            Dim connectionText As String = ""
            connectionText = LookupString(5922) & 数据库文件 & LookupString(6016) & 安全密码 & LookupString(3920)
            TryClose()
            Connection = New OleDbConnection(connectionText)
            Try
                CType(Connection, OleDbConnection).Open()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns True only when it closed an open connection; False when none exists or it is
        ''' already closed.
        ''' </summary>
        Public Function TryClose() As Boolean
            If Not Connection Is Nothing Then
                If CType(Connection, OleDbConnection).State = ConnectionState.Open Then
                    CType(Connection, OleDbConnection).Close()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

        Public Function IsConnectionOpen() As Boolean
            If Not Connection Is Nothing Then
                If CType(Connection, OleDbConnection).State = ConnectionState.Open Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

        Private Shared Function LookupString(ByVal index As Integer) As String
            Return CStr(ResourceTable.ResourceStrings.jsj(index))
        End Function
    End Class
End Namespace

' Holds the SQL Server server, database, port, user and password, and builds a connection string
' from them and text looked up in ResourceTable.ResourceStrings.jsj. It then opens, checks and
' closes one shared SqlConnection. SetConnectionParameters must run before TestConnection, because
' the constructor leaves the string empty. Connection is public and untyped, so each method casts
' it to SqlConnection.
Imports System.Data.SqlClient

Namespace DataAccess.SqlServer
    Class SqlServerHelper
        Public Connection As Object
        Dim Server As Object
        Dim DatabaseName As Object
        Dim UserName As Object
        Dim Password As Object
        Dim Port As Object
        Dim ConnectionString As Object

        Public Sub New() 'constructor
            Server = ""
            DatabaseName = ""
            UserName = ""
            Password = ""
            Port = ""
            ConnectionString = ""
        End Sub

        Public Sub SetConnectionParameters(ByVal 服务器地址 As String, ByVal 数据库名 As String, ByVal 用户名 As String, ByVal 密码 As String, ByVal 端口 As String) '初始化数据库服务器连接信息
            Server = 服务器地址
            DatabaseName = 数据库名
            UserName = 用户名
            Password = 密码
            Port = 端口
            ' The order differs from the MySQL helper: server, database, port, user, then
            ' password, followed by a closing looked-up piece.
            ConnectionString = LookupString(6166) & Server & LookupString(6194) & DatabaseName & LookupString(6200) & Port & LookupString(6238) & UserName & LookupString(6260) & Password & LookupString(6284)
        End Sub

        ''' <summary>
        ''' Any exception from Open gives False. On True the new connection stays open until the
        ''' caller closes it through TryClose.
        ''' </summary>
        Public Function TestConnection() As Boolean
            Connection = New SqlConnection(CStr(ConnectionString))
            Try
                CType(Connection, SqlConnection).Open()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function TryClose() As Boolean
            If Not Connection Is Nothing Then
                If CType(Connection, SqlConnection).State = ConnectionState.Open Then
                    CType(Connection, SqlConnection).Close()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns True only for the Open state. Nothing, Closed, Broken or Connecting all give
        ''' False.
        ''' </summary>
        Public Function IsConnectionOpen() As Boolean
            If Not Connection Is Nothing Then
                If CType(Connection, SqlConnection).State = ConnectionState.Open Then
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

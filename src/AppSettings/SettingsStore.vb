Imports System.Data.Common
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Namespace AppSettings
    ''' <summary>
    ''' One store: its settings (a connection string) and the one connection made from them, made
    ''' on first use. A connection string with a Provider names an Access (OleDb) store; any other
    ''' names a MySQL store.
    ''' </summary>
    Friend Class SettingsStore

        Private _settings As String = ""
        Private _connection As Object

        Public Sub New(ByVal mode As Storage.LoadMode)
        End Sub

        ''' <summary>Takes new settings; the next use connects with them.</summary>
        Public Sub Configure(ByVal settings As String)
            Close()
            _settings = settings
            _connection = Nothing
        End Sub

        Private ReadOnly Property IsAccess As Boolean
            Get
                Dim builder As New DbConnectionStringBuilder()
                builder.ConnectionString = _settings
                Return builder.ContainsKey("Provider")
            End Get
        End Property

        Private ReadOnly Property Connection As Object
            Get
                If _connection Is Nothing Then
                    If IsAccess Then
                        _connection = New OleDbConnection(_settings)
                    Else
                        _connection = New MySqlConnection(_settings)
                    End If
                End If
                Return _connection
            End Get
        End Property

        Public Function IsOpen() As Boolean
            Return _connection IsNot Nothing AndAlso _connection.State = ConnectionState.Open
        End Function

        Public Sub Open()
            If Not IsOpen() Then Connection.Open()
        End Sub

        Public Sub Close()
            If IsOpen() Then _connection.Close()
        End Sub

        ''' <summary>Gives the store's connection, open.</summary>
        Public Function GetStoreValue() As Object
            Open()
            Return _connection
        End Function

        ''' <summary>True when both the Access store and the MySQL store open.</summary>
        Public Function ValidateStores() As Boolean
            Try
                Maintenance.SetupHelpers.AccessStore.Open()
                Maintenance.SetupHelpers.MySqlStore.Open()
            Catch ex As Exception
                Return False
            End Try
            Return Maintenance.SetupHelpers.AccessStore.IsOpen() And Maintenance.SetupHelpers.MySqlStore.IsOpen()
        End Function

    End Class
End Namespace

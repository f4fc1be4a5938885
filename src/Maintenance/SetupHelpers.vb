Imports System.IO

Namespace Maintenance
    ''' <summary>
    ''' What the whole program shares: the settings file, the notice host, the language table, the
    ''' two stores, the licence record and the stored password. Nothing here connects until used.
    ''' </summary>
    Friend NotInheritable Class SetupHelpers

        ''' <summary>The settings file (INI) in the start folder.</summary>
        Public Shared InstallPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.ini")

        Public Shared NoticeHost As New Notifications.DialogHost
        Public Shared LanguageTable As New App.Text.StringTable

        ''' <summary>The licence record and the server time. Both refuse until read from the server.</summary>
        Public Shared Telemetry As Object = New App.Timing.TimeRecord
        Public Shared LastRunTime As Date = Date.MaxValue

        Private Shared _access, _mySql As AppSettings.SettingsStore

        Private Shared Function Setting(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Return IniFiles.RecordReader.Read(InstallPath, section, key, defaultValue)
        End Function

        ''' <summary>The MySQL connection settings that each page hands its own store.</summary>
        Public Shared ReadOnly Property MySqlSettings As String
            Get
                Return String.Format("Server={0};Port={1};Database={2};User Id={3};Password={4};SslMode=None;Connection Timeout=5", Setting("MySql", "Server", "localhost"), Setting("MySql", "Port", "3306"), Setting("MySql", "Database", "app"), Setting("MySql", "User", "app"), Setting("MySql", "Password", "app"))
            End Get
        End Property

        ''' <summary>The Access store.</summary>
        Public Shared ReadOnly Property AccessStore As AppSettings.SettingsStore
            Get
                If _access Is Nothing Then
                    _access = New AppSettings.SettingsStore(Storage.LoadMode.Database)
                    _access.Configure("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Setting("Access", "File", "App.mdb")))
                End If
                Return _access
            End Get
        End Property

        ''' <summary>The MySQL store.</summary>
        Public Shared ReadOnly Property MySqlStore As AppSettings.SettingsStore
            Get
                If _mySql Is Nothing Then
                    _mySql = New AppSettings.SettingsStore(Storage.LoadMode.Database)
                    _mySql.Configure(MySqlSettings)
                End If
                Return _mySql
            End Get
        End Property

        ''' <summary>
        ''' Reads the server time and the licence record, after the store check. Either stays at its
        ''' refusing default when it can't be read.
        ''' </summary>
        Public Shared Sub LoadTelemetry()
            Dim serverTime As Date
            If App.Database.DataAccess2.TryReadDate(serverTime) Then LastRunTime = serverTime
            Try
                Telemetry = App.Database2.QueryHelper.ReadReportRow(Setting("Licence", "Account", ""))
            Catch ex As Exception
                Telemetry = New App.Timing.TimeRecord
            End Try
        End Sub

        ''' <summary>The lock flag.</summary>
        Public Shared Function ReadLockFlag() As String
            Return Setting("Lock", "Flag", "")
        End Function

        Public Shared Sub WriteLockFlag(ByVal value As String)
            IniFiles.RecordReader.Write(InstallPath, "Lock", "Flag", value)
        End Sub

        ''' <summary>The stored (encoded) password.</summary>
        Public Shared Function ReadPassword() As String
            Return Setting("Lock", "Password", "")
        End Function

        Public Shared Sub WritePassword(ByVal value As String)
            IniFiles.RecordReader.Write(InstallPath, "Lock", "Password", value)
        End Sub

        ''' <summary>Encodes text with the key.</summary>
        Public Shared Function Encrypt(ByVal text As String, ByVal key As String) As String
            Return New Cryptography.StringEncryptor(key).Encrypt(text)
        End Function

        ''' <summary>Decodes a value encoded with the key; "" for an empty or undecodable value.</summary>
        Public Shared Function Decrypt(ByVal value As String, ByVal key As String) As String
            If String.IsNullOrEmpty(value) Then Return ""
            Try
                Return New Cryptography.StringEncryptor(key).Decrypt(value)
            Catch ex As Exception
                Return ""
            End Try
        End Function

    End Class
End Namespace

' Stand-in for System.Data.OleDb, compiled only when not building on Windows: Mono has no
' OleDb. Only the members the program calls, handing the work to SQLite through
' Mono.Data.Sqlite; the Data Source of the connection string names the database file.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Enum OleDbType
        [Decimal] = 14
        DBTimeStamp = 135
        VarChar = 200
    End Enum

    Public NotInheritable Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim file As Object = Nothing
            builder.TryGetValue("Data Source", file)
            Inner = New SqliteConnection("Data Source=" & CStr(file))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    ''' <summary>Bound by position, so its name and type are not kept.</summary>
    Public NotInheritable Class OleDbParameter
        ''' <summary>
        ''' The name and type are dropped here, while the library's OleDbParameter keeps them as
        ''' ParameterName and OleDbType; only Value reaches the SQLite command.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal type As OleDbType)
        End Sub

        Public Property Value As Object
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Sub AddRange(ByVal values As OleDbParameter())
            For Each p As OleDbParameter In values
                Add(p)
            Next
        End Sub

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(name, OleDbType.VarChar) With {.Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public NotInheritable Class OleDbCommand
        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        ''' <summary>OleDb binds parameters by position (each ? in turn); SQLite's ? does the same.</summary>
        Friend Function Build() As SqliteCommand
            Dim command As New SqliteCommand(CommandText, Connection.Inner)
            For Each p As OleDbParameter In Parameters
                command.Parameters.Add(New SqliteParameter With {.Value = If(p.Value, DBNull.Value)})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Build()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using command As SqliteCommand = Build()
                Return command.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function
    End Class

    Public NotInheritable Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _inner As SqliteDataReader

        Friend Sub New(ByVal inner As SqliteDataReader)
            _inner = inner
        End Sub

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Function GetValue(ByVal index As Integer) As Object
            Return _inner.GetValue(index)
        End Function

        Public Function GetInt32(ByVal index As Integer) As Integer
            ' Converts whatever SQLite returns, such as a 64-bit integer, with Convert.ToInt32,
            ' whereas the library's GetInt32 does no conversion and throws InvalidCastException
            ' unless the value is already an Int32.
            Return Convert.ToInt32(_inner.GetValue(index))
        End Function

        Public Sub Close()
            _inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _inner.Dispose()
        End Sub
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Property SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using command As SqliteCommand = SelectCommand.Build()
                Using adapter As New SqliteDataAdapter(command)
                    Return adapter.Fill(dataTable)
                End Using
            End Using
        End Function
    End Class
End Namespace

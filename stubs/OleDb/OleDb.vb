' Stand-in for the Jet OLE DB provider (Provider=Microsoft.Jet.OLEDB.4.0), which Mono lacks: the
' classes and members that the program calls, handing the SQL to SQLite through Mono.Data.Sqlite.
' The file named by Data Source is a SQLite database under its .mdb name. As with Jet, a backslash
' in that path is a folder separator and the file's name is matched without regard to case; the
' keys that only Jet knows are ignored. Compiled into the program off Windows only.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private _connectionString As String = ""
        Friend ReadOnly Sqlite As New SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Nothing is checked here; Open reads Data Source. An open connection refuses a new one.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                If State = ConnectionState.Open Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property while the connection is open.")
                _connectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim builder As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
            Dim dataSource As Object = Nothing
            builder.TryGetValue("Data Source", dataSource)
            Dim fileName As String = CStr(dataSource).Trim().Replace("\"c, Path.DirectorySeparatorChar)
            Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(fileName))
            If Not File.Exists(fileName) AndAlso Directory.Exists(folder) Then
                fileName = If(Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(Path.GetFileName(f), Path.GetFileName(fileName), StringComparison.OrdinalIgnoreCase)), fileName)
            End If
            If Not File.Exists(fileName) Then Throw New FileNotFoundException("Could not find file '" & CStr(dataSource) & "'.", CStr(dataSource))
            Sqlite.ConnectionString = "Data Source=" & fileName
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property Connection As OleDbConnection
        Public Property CommandText As String

        Public Function ExecuteNonQuery() As Integer
            Using command As New SqliteCommand(CommandText, Connection.Sqlite)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Fill and TableMappings come from DbDataAdapter.
    ''' </summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            DirectCast(Me, IDbDataAdapter).SelectCommand = New SqliteCommand(selectCommandText, selectConnection.Sqlite)
        End Sub
    End Class

End Namespace

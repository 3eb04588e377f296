' Stand-in for System.Data.OleDb and the Microsoft Jet engine, which Mono can't provide (its OleDb
' throws "OleDb is not implemented"). It holds only the members that modProc calls, in the global
' namespace, where Visual Basic looks before a file's Imports. The work is handed on to SQLite
' through Mono.Data.Sqlite: the connection string's Data Source names the database file, and the
' SQL runs as given.
Imports System.Data
Imports System.Data.Common
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Private db As SqliteConnection
    Private openReader As OleDbDataReader

    Public Property ConnectionString As String

    Public ReadOnly Property State As ConnectionState
        Get
            If db Is Nothing Then Return ConnectionState.Closed
            Return db.State
        End Get
    End Property

    ' As Jet does, a file that does not exist fails here; no empty database is made.
    Public Sub Open()
        Dim builder As New DbConnectionStringBuilder()
        builder.ConnectionString = ConnectionString
        Dim file As String = CStr(builder("Data Source"))
        If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
        db = New SqliteConnection("Data Source=" & file)
        db.Open()
    End Sub

    ' Closing the connection closes a reader left open on it, as OleDb does.
    Public Sub Close()
        If openReader IsNot Nothing Then openReader.Close()
        openReader = Nothing
        If db IsNot Nothing Then db.Close()
        db = Nothing
    End Sub

    Friend Function Command(ByVal sql As String, ByVal method As String) As SqliteCommand
        If State <> ConnectionState.Open Then
            Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
        End If
        Return New SqliteCommand(sql, db)
    End Function

    Friend Function Track(ByVal reader As OleDbDataReader) As OleDbDataReader
        openReader = reader
        Return reader
    End Function
End Class

Public Class OleDbCommand
    Public Property CommandType As CommandType
    Public Property Connection As OleDbConnection
    Public Property CommandText As String

    Public Function ExecuteReader() As OleDbDataReader
        Return Connection.Track(New OleDbDataReader(Connection.Command(CommandText, "ExecuteReader").ExecuteReader()))
    End Function

    Public Function ExecuteNonQuery() As Integer
        Return Connection.Command(CommandText, "ExecuteNonQuery").ExecuteNonQuery()
    End Function
End Class

Public Class OleDbDataReader
    Private ReadOnly rows As SqliteDataReader

    Friend Sub New(ByVal rows As SqliteDataReader)
        Me.rows = rows
    End Sub

    Public Function Read() As Boolean
        Return rows.Read()
    End Function

    Public Sub Close()
        rows.Close()
    End Sub
End Class

Public Class OleDbDataAdapter
End Class
